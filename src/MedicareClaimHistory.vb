Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' The stored record of one claim for one invoice line. It keeps the request fields as fixed-width
''' text columns, the assessment and payment results, and the ClaimStatus that decides
''' CannotResubmit.
''' </summary>
Public Class MedicareClaimHistory
    Inherits MPBaseObject

    ''' <summary>
    ''' All of these backing fields start at their type defaults until XPO loads a row or a setter
    ''' runs. Strings and references start as Nothing, the numeric fields as 0, the DateTime fields
    ''' as DateTime.MinValue and the two Guid fields as Guid.Empty. Getters read them directly, and
    ''' they are written only through SetPropertyValue, which receives them ByRef. Assigning one of
    ''' them directly from inside the class would skip the change tracking the setter performs.
    ''' </summary>
    Private _requestRequestType As String
    Private _requestProviderType As String
    Private _requestProvider As String
    Private _requestOverrideCode As String
    Private _requestDate As String
    Private _referralProviderType As String
    Private _referralPeriodType As String
    Private _referralPeriod As String
    Private _referralOverrideCode As String
    Private _referralDate As String
    Private _providerPayee As String
    Private _patientNameSecond As String
    Private _patientNameFirst As String
    Private _patientNameFamily As String
    Private _patientMedicareRef As String
    Private _patientMedicareNumber As String
    Private _patientGender As String
    Private _patientDvaNumber As String
    Private _patientDvaDisabilityInd As String
    Private _patientDvaDisability As String
    Private _patientDvaAdlTransferMobilityInd As String
    Private _patientDvaAdlTool As String
    Private _patientDvaAdlToiletingContinenceInd As String
    Private _patientDvaAdlPersonalHygieneInd As String
    Private _patientDvaAdlEatingInd As String
    Private _patientDvaAdlCognitiveBehavioralInd As String
    Private _patientDateOfBirth As String
    Private _patientAliasFirst As String
    Private _patientAliasFamily As String
    Private _patientAddressPostcode As String
    Private _patientAddressLocality As String
    Private _locationType As String
    Private _locationName As String
    Private _itemTime As String
    Private _itemServiceText As String
    Private _itemSelfDeemedCode As String
    Private _itemSecondDeviceInd As String
    Private _itemRestrictiveOverride As String
    ''' <summary>
    ''' The only Integer amount. Moving ClaimAmount into it with CInt rounds to the nearest whole
    ''' number, with halves going to the even neighbour: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private _itemPatientContributionAmount As Integer
    ''' <summary>
    ''' These two are the only item values typed as DateTime. Every other item date and time, such
    ''' as itemDate and itemTime, is held as text.
    ''' </summary>
    Private _itemPathologyCollectionDateTime As DateTime
    Private _itemPathologyAccessionDateTime As DateTime
    Private _itemOpticalScript As String
    Private _itemNumberOfPatients As String
    Private _itemMultipleProcedureOverride As String
    Private _itemLspNumber As String
    Private _itemItemNumber As String
    Private _itemFieldQuantity As String
    Private _itemEquipmentId As String
    Private _itemDuration As String
    Private _itemDuplicateServiceOverride As String
    Private _itemDistance As String
    Private _itemDentalTooth As String
    Private _itemDentalNumberOfTeeth As String
    Private _itemDentalJaw As String
    Private _itemDate As String
    Private _itemAfterCareOverride As String
    Private _itemSCPId As String
    Private _flagsTimeOfLodgement As String
    Private _flagsServiceType As String
    Private _flagsHospitalInd As String
    Private _flagsDateOfLodgement As String
    Private _flagsCertifiedInd As String
    Private _flagsAdmissionDischargeDate As String
    Private _flagsAdmissionAdmissionDate As String
    Private _flagsAccountPaid As String
    Private _claimantFirstName As String
    Private _claimantFamilyName As String
    Private _claimantMedicareRef As String
    Private _claimantMedicareNumber As String
    Private _claimantDateOfBirth As String
    Private _claimantBankBSB As String
    Private _claimantBankAccountNumber As String
    Private _claimantBankAccountName As String
    Private _claimantAddressPostcode As String
    Private _claimantAddressLocality As String
    Private _claimantAddressLine2 As String
    Private _claimantAddressLine1 As String
    Private _medicareClaimHistoryGUID As Guid
    Private _recordDateTime As DateTime
    Private _client As Client
    Private _invoice As GeneralLedger
    Private _invoiceItem As InvoicesItems
    Private _itemCode As String
    ''' <summary>
    ''' Decimal, matching benefitBenefitPaid, so those two combine without conversion. ChargeAmount
    ''' below is Double and needs an explicit conversion first.
    ''' </summary>
    Private _claimAmount As Decimal
    Private _chargeAmount As Double
    ''' <summary>
    ''' AppointmentDate has no field of its own and reads this appointment through the Appointment
    ''' property each time it is asked for.
    ''' </summary>
    Private _appointment As Appointments
    Private _claimID As String
    Private _claimMessage As String
    Private _claimTransactionID As String
    Private _claimStatus As String
    Private _servicingProviderID As String
    Private _referringProviderID As String
    Private _referral As Referral
    Private _itemIndex As Integer
    Private _claimType As String
    Private _lastStatusCheck As DateTime
    Private _authGroupID As Integer
    Private _assessmentNoteAssessor As String
    Private _assessmentNoteCode As String
    Private _assessmentNoteNote As String
    Private _benefitAssessor As String
    Private _benefitBenefitPaid As Decimal
    Private _paymentRun As String
    Private _claimNotes As String
    Private _resubmitted As Boolean
    Private _resubmittedDate As DateTime
    Private _payment As GeneralLedger
    Private _linkedToMedicareHistoryGuid As Guid

    ''' <summary>
    ''' XPO creates and loads instances through this constructor. Each object belongs to the Session
    ''' passed in.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' True turns on automatic key generation, so XPO supplies a new Guid for a new object and
    ''' callers need not assign MedicareClaimHistoryGUID before saving.
    ''' </summary>
    <Key(True)>
    Public Property MedicareClaimHistoryGUID As Guid
        Get
            Return _medicareClaimHistoryGUID
        End Get
        Set(ByVal value As Guid)
            ' SetPropertyValue stores the value only when it differs from the current one, then
            ' marks the object as changed under the given name. The FieldsClass constants repeat
            ' these names for queries.
            SetPropertyValue(Of Guid)("MedicareClaimHistoryGUID", _medicareClaimHistoryGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' A non-nullable DateTime that reads as DateTime.MinValue until it is assigned.
    ''' LastStatusCheck and ResubmittedDate behave the same way.
    ''' </summary>
    Public Property RecordDateTime As DateTime
        Get
            Return _recordDateTime
        End Get
        Set(ByVal value As DateTime)
            ' There is no type argument here, unlike most setters. VB infers it from the DateTime
            ' field passed ByRef, so the call behaves the same as SetPropertyValue(Of DateTime).
            ' The other untyped setters in this class work the same way.
            SetPropertyValue("RecordDateTime", _recordDateTime, value)
        End Set
    End Property

    ''' <summary>
    ''' A plain reference with no Association attribute, so it is stored as one foreign-key column,
    ''' and a Client object gets no collection of these records through it. This class does not
    ''' compare it with the client behind Invoice or Appointment on the same record.
    ''' </summary>
    Public Property Client As Client
        Get
            Return _client
        End Get
        Set(ByVal value As Client)
            SetPropertyValue(Of Client)("Client", _client, value)
        End Set
    End Property

    ''' <summary>
    ''' Invoice and Payment both point at GeneralLedger but carry no association. Each is a plain
    ''' reference column with no collection on the GeneralLedger side.
    ''' </summary>
    Public Property Invoice As GeneralLedger
        Get
            Return _invoice
        End Get
        Set(ByVal value As GeneralLedger)
            SetPropertyValue(Of GeneralLedger)("Invoice", _invoice, value)
        End Set
    End Property

    ''' <summary>
    ''' The paired collection in InvoicesItems must carry this same association name, because the
    ''' two sides are matched by this string. Renaming only one side breaks the link.
    ''' </summary>
    <Association("InvoicesItems-MedicareClaimHistory")>
    Public Property InvoiceItem As InvoicesItems
        Get
            Return _invoiceItem
        End Get
        Set(ByVal value As InvoicesItems)
            ' The change is made through SetPropertyValue so that XPO tracks it on this
            ' association end and can keep the InvoicesItems side's collection in step when that
            ' collection is loaded. Setting _invoiceItem directly would bypass that.
            SetPropertyValue(Of InvoicesItems)("InvoiceItem", _invoiceItem, value)
        End Set
    End Property

    ''' <summary>
    ''' Size sets the width of the database column. A value longer than this does not fit the
    ''' column.
    ''' </summary>
    <Size(5)>
    Public Property ItemCode As String
        Get
            Return _itemCode
        End Get
        Set(ByVal value As String)
            ' ItemCode and itemItemNumber are both five characters wide but are separate columns,
            ' and nothing in this class copies one into the other. A six-character value such as
            ' "123456" fits neither.
            SetPropertyValue(Of String)("ItemCode", _itemCode, value)
        End Set
    End Property

    ''' <summary>
    ''' Decimal keeps cents exact. Adding 0.10 and 0.20 here gives exactly 0.30, while the same sum
    ''' done in the Double ChargeAmount gives 0.30000000000000004.
    ''' </summary>
    Public Property ClaimAmount As Decimal
        Get
            Return _claimAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("ClaimAmount", _claimAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' ChargeAmount is Double while ClaimAmount is Decimal. Mixing them in arithmetic needs an
    ''' explicit conversion, and a Double cannot hold a value such as 0.1 exactly.
    ''' </summary>
    Public Property ChargeAmount As Double
        Get
            Return _chargeAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ChargeAmount", _chargeAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' AppointmentDate has no setter, so assigning this reference is the only way to change the
    ''' date it shows.
    ''' </summary>
    Public Property Appointment As Appointments
        Get
            Return _appointment
        End Get
        Set(ByVal value As Appointments)
            SetPropertyValue(Of Appointments)("Appointment", _appointment, value)
        End Set
    End Property

    ''' <summary>
    ''' Not stored. It is rebuilt from the linked appointment on each read.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property AppointmentDate() As String
        Get
            ' When there is no appointment, or its date was never set (DateTime.MinValue), this
            ' returns an empty string instead of formatting the minimum date.
            If IsNothing(Appointment) OrElse DateTime.MinValue.Equals(Appointment.AppointmentDate) Then
                ' OrElse stops after IsNothing, so Appointment.AppointmentDate is never read when
                ' there is no appointment. Because the result is text, the empty string sorts
                ' ahead of every formatted date. Formatted dates sort by day first, so day 2 of
                ' month 1 sorts after day 1 of month 12 of any year.
                Return ""
            Else
                ' The "/" in this custom format stands for the current culture's date separator,
                ' because String.Format uses the current culture here. Where the separator is "/",
                ' day 5 of month 3 prints as 05/03 followed by the four-digit year.
                Return String.Format("{0:dd/MM/yyyy}", Appointment.AppointmentDate)
            End If
        End Get
    End Property

    <Size(50)>
    Public Property ClaimID As String
        Get
            Return _claimID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClaimID", _claimID, value)
        End Set
    End Property

    ''' <summary>
    ''' No Size attribute, so XPO maps this to its default string column length of 100.
    ''' </summary>
    Public Property ClaimMessage As String
        Get
            Return _claimMessage
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClaimMessage", _claimMessage, value)
        End Set
    End Property

    <Size(50)>
    Public Property ClaimTransactionID As String
        Get
            Return _claimTransactionID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClaimTransactionID", _claimTransactionID, value)
        End Set
    End Property

    ''' <summary>
    ''' CannotResubmit compares this value exactly, case included, so status values written here
    ''' must use that exact spelling.
    ''' </summary>
    <Size(200)>
    Public Property ClaimStatus As String
        Get
            ' CannotResubmit treats Nothing and "" alike, but a query on this column has to test
            ' for both. Nothing is stored as NULL, and a criteria comparing to "" does not match
            ' NULL.
            Return _claimStatus
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClaimStatus", _claimStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' This column is fifty characters wide, while providerPayee and requestProvider allow only
    ''' eight. A provider value copied from here into either of those must be eight characters or
    ''' fewer to fit.
    ''' </summary>
    <Size(50)>
    Public Property ServicingProviderID As String
        Get
            Return _servicingProviderID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ServicingProviderID", _servicingProviderID, value)
        End Set
    End Property

    <Size(50)>
    Public Property ReferringProviderID As String
        Get
            Return _referringProviderID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ReferringProviderID", _referringProviderID, value)
        End Set
    End Property

    ''' <summary>
    ''' Setting Referral does not update referralDate, referralPeriod or the other referral text
    ''' columns, and this class never copies between them, so each must be written on its own.
    ''' </summary>
    Public Property Referral As Referral
        Get
            Return _referral
        End Get
        Set(ByVal value As Referral)
            SetPropertyValue(Of Referral)("Referral", _referral, value)
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0, so a record whose index was never set reads the same as one set to 0, and
    ''' ItemIndex alone cannot tell them apart.
    ''' </summary>
    Public Property ItemIndex As Integer
        Get
            Return _itemIndex
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ItemIndex", _itemIndex, value)
        End Set
    End Property

    ''' <summary>
    ''' Twenty characters. Unlike ClaimStatus, nothing in this class reads ClaimType to decide
    ''' anything.
    ''' </summary>
    <Size(20)>
    Public Property ClaimType As String
        Get
            Return _claimType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClaimType", _claimType, value)
        End Set
    End Property

    ''' <summary>
    ''' Until it is set, this holds DateTime.MinValue, so Now minus LastStatusCheck on such a record
    ''' comes to more than 700,000 days. Any elapsed-time test against it therefore treats a record
    ''' never checked as very old.
    ''' </summary>
    Public Property LastStatusCheck As DateTime
        Get
            Return _lastStatusCheck
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LastStatusCheck", _lastStatusCheck, value)
        End Set
    End Property

    ''' <summary>
    ''' An Integer with default 0, so 0 is what an unassigned record holds. It is a plain number,
    ''' not a reference, and no object is looked up from it here.
    ''' </summary>
    Public Property AuthGroupID As Integer
        Get
            Return _authGroupID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("AuthGroupID", _authGroupID, value)
        End Set
    End Property

    ''' <summary>
    ''' Each claimant address and name column is 40 characters, the same width as the matching
    ''' patient columns, so a value copied between them fits unchanged.
    ''' </summary>
    <DevExpress.Xpo.Size(40)>
    Public Property claimantAddressLine1 As String
        Get
            Return _claimantAddressLine1
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantAddressLine1", _claimantAddressLine1, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property claimantAddressLine2 As String
        Get
            Return _claimantAddressLine2
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantAddressLine2", _claimantAddressLine2, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property claimantAddressLocality As String
        Get
            Return _claimantAddressLocality
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantAddressLocality", _claimantAddressLocality, value)
        End Set
    End Property

    ''' <summary>
    ''' Held as text so leading zeros survive. "0800" stays four characters, where an Integer would
    ''' turn it into 800. A fifth character does not fit.
    ''' </summary>
    <DevExpress.Xpo.Size(4)>
    Public Property claimantAddressPostcode As String
        Get
            Return _claimantAddressPostcode
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantAddressPostcode", _claimantAddressPostcode, value)
        End Set
    End Property

    ''' <summary>
    ''' Thirty characters, ten fewer than the claimant name columns, so a 35-character full name
    ''' fits claimantFamilyName but not this column.
    ''' </summary>
    <DevExpress.Xpo.Size(30)>
    Public Property claimantBankAccountName As String
        Get
            Return _claimantBankAccountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantBankAccountName", _claimantBankAccountName, value)
        End Set
    End Property

    ''' <summary>
    ''' Text rather than a number, so an account number with leading zeros, such as "001234567",
    ''' keeps all nine characters.
    ''' </summary>
    <DevExpress.Xpo.Size(9)>
    Public Property claimantBankAccountNumber As String
        Get
            Return _claimantBankAccountNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantBankAccountNumber", _claimantBankAccountNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Six characters, so only the bare digits fit. A form written with a separator, such as
    ''' "123-456", is seven characters and too long.
    ''' </summary>
    <DevExpress.Xpo.Size(6)>
    Public Property claimantBankBSB As String
        Get
            Return _claimantBankBSB
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantBankBSB", _claimantBankBSB, value)
        End Set
    End Property

    ''' <summary>
    ''' Dates for the claimant, patient, lodgement, admission, item, referral and request are stored
    ''' as text of up to 10 characters, not as DateTime. Queries therefore compare and sort them as
    ''' strings.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property claimantDateOfBirth As String
        Get
            ' A value in dd/MM/yyyy form, the form AppointmentDate produces, is exactly 10
            ' characters and fills the column. Adding any time part makes it too long.
            Return _claimantDateOfBirth
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantDateOfBirth", _claimantDateOfBirth, value)
        End Set
    End Property

    ''' <summary>
    ''' The number has ten characters here, and the single character of claimantMedicareRef is kept
    ''' in its own column, so the two are stored and queried apart rather than as one combined
    ''' string.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property claimantMedicareNumber As String
        Get
            Return _claimantMedicareNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantMedicareNumber", _claimantMedicareNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' One character, so a two-digit value such as "10" does not fit.
    ''' </summary>
    <DevExpress.Xpo.Size(1)>
    Public Property claimantMedicareRef As String
        Get
            Return _claimantMedicareRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantMedicareRef", _claimantMedicareRef, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property claimantFamilyName As String
        Get
            Return _claimantFamilyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantFamilyName", _claimantFamilyName, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property claimantFirstName As String
        Get
            Return _claimantFirstName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("claimantFirstName", _claimantFirstName, value)
        End Set
    End Property

    ''' <summary>
    ''' For this and the other one-character indicator columns, Nothing, "" and a code character are
    ''' three distinct stored states. A criteria looking for one of them does not match the others.
    ''' </summary>
    <DevExpress.Xpo.Size(1)>
    Public Property flagsAccountPaid As String
        Get
            Return _flagsAccountPaid
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsAccountPaid", _flagsAccountPaid, value)
        End Set
    End Property

    ''' <summary>
    ''' Admission and discharge dates are separate text columns. Comparing them as strings gives
    ''' day-first order rather than date order, so deciding which comes first requires parsing both.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property flagsAdmissionAdmissionDate As String
        Get
            Return _flagsAdmissionAdmissionDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsAdmissionAdmissionDate", _flagsAdmissionAdmissionDate, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(10)>
    Public Property flagsAdmissionDischargeDate As String
        Get
            Return _flagsAdmissionDischargeDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsAdmissionDischargeDate", _flagsAdmissionDischargeDate, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property flagsCertifiedInd As String
        Get
            Return _flagsCertifiedInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsCertifiedInd", _flagsCertifiedInd, value)
        End Set
    End Property

    ''' <summary>
    ''' Lodgement is kept as two text columns, this date and flagsTimeOfLodgement, so ordering
    ''' records by lodgement requires parsing both, since neither string alone sorts
    ''' chronologically.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property flagsDateOfLodgement As String
        Get
            Return _flagsDateOfLodgement
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsDateOfLodgement", _flagsDateOfLodgement, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property flagsHospitalInd As String
        Get
            Return _flagsHospitalInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsHospitalInd", _flagsHospitalInd, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property flagsServiceType As String
        Get
            Return _flagsServiceType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsServiceType", _flagsServiceType, value)
        End Set
    End Property

    ''' <summary>
    ''' A time stored as text of up to 10 characters, so queries compare it as a string.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property flagsTimeOfLodgement As String
        Get
            ' Times only order correctly as text when zero-padded. "9:30" sorts after "10:15",
            ' because the character 9 compares greater than the character 1.
            Return _flagsTimeOfLodgement
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("flagsTimeOfLodgement", _flagsTimeOfLodgement, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(5)>
    Public Property itemSCPId As String
        Get
            Return _itemSCPId
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemSCPId", _itemSCPId, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property itemAfterCareOverride As String
        Get
            Return _itemAfterCareOverride
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemAfterCareOverride", _itemAfterCareOverride, value)
        End Set
    End Property

    ''' <summary>
    ''' itemDate is stored text and is not derived from Appointment, unlike AppointmentDate, so the
    ''' two can show different days for the same record.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property itemDate As String
        Get
            Return _itemDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemDate", _itemDate, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(3)>
    Public Property itemDentalJaw As String
        Get
            Return _itemDentalJaw
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemDentalJaw", _itemDentalJaw, value)
        End Set
    End Property

    ''' <summary>
    ''' Two characters, so counts up to 99 fit as digits, and "100" needs three.
    ''' </summary>
    <DevExpress.Xpo.Size(2)>
    Public Property itemDentalNumberOfTeeth As String
        Get
            Return _itemDentalNumberOfTeeth
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemDentalNumberOfTeeth", _itemDentalNumberOfTeeth, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(2)>
    Public Property itemDentalTooth As String
        Get
            Return _itemDentalTooth
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemDentalTooth", _itemDentalTooth, value)
        End Set
    End Property

    ''' <summary>
    ''' Four characters of text, so whole distances up to 9999 fit. Arithmetic requires parsing the
    ''' text first, and a decimal such as "12.5" already uses all four characters.
    ''' </summary>
    <DevExpress.Xpo.Size(4)>
    Public Property itemDistance As String
        Get
            Return _itemDistance
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemDistance", _itemDistance, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property itemDuplicateServiceOverride As String
        Get
            Return _itemDuplicateServiceOverride
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemDuplicateServiceOverride", _itemDuplicateServiceOverride, value)
        End Set
    End Property

    ''' <summary>
    ''' Three characters, so durations up to 999 fit as digits.
    ''' </summary>
    <DevExpress.Xpo.Size(3)>
    Public Property itemDuration As String
        Get
            Return _itemDuration
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemDuration", _itemDuration, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(5)>
    Public Property itemEquipmentId As String
        Get
            Return _itemEquipmentId
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemEquipmentId", _itemEquipmentId, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(2)>
    Public Property itemFieldQuantity As String
        Get
            Return _itemFieldQuantity
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemFieldQuantity", _itemFieldQuantity, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(5)>
    Public Property itemItemNumber As String
        Get
            Return _itemItemNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemItemNumber", _itemItemNumber, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(6)>
    Public Property itemLspNumber As String
        Get
            Return _itemLspNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemLspNumber", _itemLspNumber, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property itemMultipleProcedureOverride As String
        Get
            Return _itemMultipleProcedureOverride
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemMultipleProcedureOverride", _itemMultipleProcedureOverride, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(2)>
    Public Property itemNumberOfPatients As String
        Get
            Return _itemNumberOfPatients
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemNumberOfPatients", _itemNumberOfPatients, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(2)>
    Public Property itemOpticalScript As String
        Get
            Return _itemOpticalScript
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemOpticalScript", _itemOpticalScript, value)
        End Set
    End Property

    ''' <summary>
    ''' Both pathology times read as DateTime.MinValue when unset, not Nothing. AppointmentDate
    ''' treats that same value as meaning no date.
    ''' </summary>
    Public Property itemPathologyAccessionDateTime As DateTime
        Get
            Return _itemPathologyAccessionDateTime
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("itemPathologyAccessionDateTime", _itemPathologyAccessionDateTime, value)
        End Set
    End Property

    Public Property itemPathologyCollectionDateTime As DateTime
        Get
            Return _itemPathologyCollectionDateTime
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("itemPathologyCollectionDateTime", _itemPathologyCollectionDateTime, value)
        End Set
    End Property

    ''' <summary>
    ''' Integer, so no fractional part can be stored. The unit is decided by the code that fills
    ''' this field.
    ''' </summary>
    Public Property itemPatientContributionAmount As Integer
        Get
            Return _itemPatientContributionAmount
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("itemPatientContributionAmount", _itemPatientContributionAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Two characters wide, while itemAfterCareOverride, itemDuplicateServiceOverride,
    ''' itemMultipleProcedureOverride, referralOverrideCode and requestOverrideCode are one
    ''' character each. A value copied from here into one of those fits only if it is a single
    ''' character.
    ''' </summary>
    <DevExpress.Xpo.Size(2)>
    Public Property itemRestrictiveOverride As String
        Get
            Return _itemRestrictiveOverride
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemRestrictiveOverride", _itemRestrictiveOverride, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property itemSecondDeviceInd As String
        Get
            Return _itemSecondDeviceInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemSecondDeviceInd", _itemSecondDeviceInd, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(2)>
    Public Property itemSelfDeemedCode As String
        Get
            Return _itemSelfDeemedCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemSelfDeemedCode", _itemSelfDeemedCode, value)
        End Set
    End Property

    ''' <summary>
    ''' Five hundred characters, the widest item column. Only assessmentNoteNote and ClaimNotes
    ''' allow longer text.
    ''' </summary>
    <DevExpress.Xpo.Size(500)>
    Public Property itemServiceText As String
        Get
            Return _itemServiceText
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemServiceText", _itemServiceText, value)
        End Set
    End Property

    ''' <summary>
    ''' Ten characters of text, like flagsTimeOfLodgement, so the same zero-padding rule applies
    ''' when item times are compared.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property itemTime As String
        Get
            Return _itemTime
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("itemTime", _itemTime, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property locationName As String
        Get
            Return _locationName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("locationName", _locationName, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property locationType As String
        Get
            Return _locationType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("locationType", _locationType, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property patientAddressLocality As String
        Get
            Return _patientAddressLocality
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientAddressLocality", _patientAddressLocality, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(4)>
    Public Property patientAddressPostcode As String
        Get
            Return _patientAddressPostcode
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientAddressPostcode", _patientAddressPostcode, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property patientAliasFamily As String
        Get
            Return _patientAliasFamily
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientAliasFamily", _patientAliasFamily, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property patientAliasFirst As String
        Get
            Return _patientAliasFirst
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientAliasFirst", _patientAliasFirst, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(10)>
    Public Property patientDateOfBirth As String
        Get
            Return _patientDateOfBirth
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDateOfBirth", _patientDateOfBirth, value)
        End Set
    End Property

    ''' <summary>
    ''' Each of these one-character indicator columns, together with patientDvaAdlTool, is stored on
    ''' its own. Nothing here derives one from another or from patientDvaDisabilityInd.
    ''' </summary>
    <DevExpress.Xpo.Size(1)>
    Public Property patientDvaAdlCognitiveBehavioralInd As String
        Get
            Return _patientDvaAdlCognitiveBehavioralInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaAdlCognitiveBehavioralInd", _patientDvaAdlCognitiveBehavioralInd, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientDvaAdlEatingInd As String
        Get
            Return _patientDvaAdlEatingInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaAdlEatingInd", _patientDvaAdlEatingInd, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientDvaAdlPersonalHygieneInd As String
        Get
            Return _patientDvaAdlPersonalHygieneInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaAdlPersonalHygieneInd", _patientDvaAdlPersonalHygieneInd, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientDvaAdlToiletingContinenceInd As String
        Get
            Return _patientDvaAdlToiletingContinenceInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaAdlToiletingContinenceInd", _patientDvaAdlToiletingContinenceInd, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientDvaAdlTool As String
        Get
            Return _patientDvaAdlTool
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaAdlTool", _patientDvaAdlTool, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientDvaAdlTransferMobilityInd As String
        Get
            Return _patientDvaAdlTransferMobilityInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaAdlTransferMobilityInd", _patientDvaAdlTransferMobilityInd, value)
        End Set
    End Property

    ''' <summary>
    ''' Set to 100 explicitly, which equals the width ClaimMessage gets by default, so both hold the
    ''' same maximum length.
    ''' </summary>
    <DevExpress.Xpo.Size(100)>
    Public Property patientDvaDisability As String
        Get
            Return _patientDvaDisability
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaDisability", _patientDvaDisability, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientDvaDisabilityInd As String
        Get
            Return _patientDvaDisabilityInd
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaDisabilityInd", _patientDvaDisabilityInd, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(9)>
    Public Property patientDvaNumber As String
        Get
            Return _patientDvaNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientDvaNumber", _patientDvaNumber, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientGender As String
        Get
            Return _patientGender
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientGender", _patientGender, value)
        End Set
    End Property

    ''' <summary>
    ''' The same ten-character width as claimantMedicareNumber, so a number copied from the patient
    ''' to the claimant, or the reverse, fits either column.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property patientMedicareNumber As String
        Get
            Return _patientMedicareNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientMedicareNumber", _patientMedicareNumber, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property patientMedicareRef As String
        Get
            Return _patientMedicareRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientMedicareRef", _patientMedicareRef, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property patientNameFamily As String
        Get
            Return _patientNameFamily
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientNameFamily", _patientNameFamily, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(40)>
    Public Property patientNameFirst As String
        Get
            Return _patientNameFirst
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientNameFirst", _patientNameFirst, value)
        End Set
    End Property

    ''' <summary>
    ''' Only one character wide, so this can hold an initial and nothing more.
    ''' </summary>
    <DevExpress.Xpo.Size(1)>
    Public Property patientNameSecond As String
        Get
            Return _patientNameSecond
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("patientNameSecond", _patientNameSecond, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(8)>
    Public Property providerPayee As String
        Get
            Return _providerPayee
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("providerPayee", _providerPayee, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(10)>
    Public Property referralDate As String
        Get
            Return _referralDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("referralDate", _referralDate, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property referralOverrideCode As String
        Get
            Return _referralOverrideCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("referralOverrideCode", _referralOverrideCode, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(2)>
    Public Property referralPeriod As String
        Get
            Return _referralPeriod
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("referralPeriod", _referralPeriod, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property referralPeriodType As String
        Get
            Return _referralPeriodType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("referralPeriodType", _referralPeriodType, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property referralProviderType As String
        Get
            Return _referralProviderType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("referralProviderType", _referralProviderType, value)
        End Set
    End Property

    ''' <summary>
    ''' requestDate, referralDate and itemDate are separate ten-character text columns. Nothing in
    ''' this class compares them or requires them to fall in any order.
    ''' </summary>
    <DevExpress.Xpo.Size(10)>
    Public Property requestDate As String
        Get
            Return _requestDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("requestDate", _requestDate, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property requestOverrideCode As String
        Get
            Return _requestOverrideCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("requestOverrideCode", _requestOverrideCode, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(8)>
    Public Property requestProvider As String
        Get
            Return _requestProvider
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("requestProvider", _requestProvider, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property requestProviderType As String
        Get
            Return _requestProviderType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("requestProviderType", _requestProviderType, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(1)>
    Public Property requestRequestType As String
        Get
            Return _requestRequestType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("requestRequestType", _requestRequestType, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(200)>
    Public Property assessmentNoteAssessor As String
        Get
            Return _assessmentNoteAssessor
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("assessmentNoteAssessor", _assessmentNoteAssessor, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(50)>
    Public Property assessmentNoteCode As String
        Get
            Return _assessmentNoteCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("assessmentNoteCode", _assessmentNoteCode, value)
        End Set
    End Property

    ''' <summary>
    ''' A fixed width of 8000, not Unlimited, so unlike ClaimNotes, a note longer than 8000
    ''' characters does not fit this column.
    ''' </summary>
    <DevExpress.Xpo.Size(8000)>
    Public Property assessmentNoteNote As String
        Get
            Return _assessmentNoteNote
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("assessmentNoteNote", _assessmentNoteNote, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(200)>
    Public Property benefitAssessor As String
        Get
            Return _benefitAssessor
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("benefitAssessor", _benefitAssessor, value)
        End Set
    End Property

    ''' <summary>
    ''' Decimal, like ClaimAmount, so the two subtract without conversion. A claim of 100.00 with
    ''' 85.00 paid leaves exactly 15.00. Doing the same with ChargeAmount needs CDec first.
    ''' </summary>
    Public Property benefitBenefitPaid As Decimal
        Get
            Return _benefitBenefitPaid
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue(Of Decimal)("benefitBenefitPaid", _benefitBenefitPaid, value)
        End Set
    End Property

    <DevExpress.Xpo.Size(8)>
    Public Property paymentRun As String
        Get
            Return _paymentRun
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("paymentRun", _paymentRun, value)
        End Set
    End Property

    ''' <summary>
    ''' An unlimited size maps to the database's large-text column type, so notes have no fixed
    ''' length limit.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)>
    Public Property ClaimNotes As String
        Get
            Return _claimNotes
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ClaimNotes", _claimNotes, value)
        End Set
    End Property

    ''' <summary>
    ''' Set to False for new records in AfterConstruction. CannotResubmit does not read this flag.
    ''' </summary>
    Public Property Resubmitted() As Boolean
        Get
            Return _resubmitted
        End Get
        Set(ByVal value As Boolean)
            ' Setting this changes neither ResubmittedDate nor ClaimStatus, so CannotResubmit
            ' keeps its value and the date stays unset until the caller writes it too.
            SetPropertyValue(Of Boolean)("Resubmitted", _resubmitted, value)
        End Set
    End Property

    Public Property ResubmittedDate() As DateTime
        Get
            Return _resubmittedDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ResubmittedDate", _resubmittedDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from Invoice, so the two may point at different GeneralLedger rows.
    ''' </summary>
    Public Property Payment As GeneralLedger
        Get
            Return _payment
        End Get
        Set(ByVal value As GeneralLedger)
            SetPropertyValue(Of GeneralLedger)("Payment", _payment, value)
        End Set
    End Property

    ''' <summary>
    ''' A plain Guid value, not a reference, so nothing checks that the target record exists.
    ''' Guid.Empty means no link.
    ''' </summary>
    Public Property LinkedToMedicareHistoryGuid As Guid
        Get
            Return _linkedToMedicareHistoryGuid
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("LinkedToMedicareHistoryGuid", _linkedToMedicareHistoryGuid, value)
        End Set
    End Property

    ''' <summary>
    ''' Not stored and has no column. It is worked out from ClaimStatus on every read, so changing
    ''' ClaimStatus is the only way to change it. The Resubmitted flag plays no part here.
    ''' </summary>
    <NonPersistent()>
    Public ReadOnly Property CannotResubmit() As Boolean
        Get
            ' ClaimStatus is read as Object, so each Equals below is an exact, case-sensitive
            ' string match. A value such as "ok" or "New" matches none of the listed statuses.
            Dim s As Object = Me.ClaimStatus
            ' Nothing, the empty string and the five listed statuses all skip this branch and
            ' return True. Any other status can be resubmitted unless it is DUPLICATE. So
            ' "DUPLICATE" gives True, while a status not listed here gives False.
            If Not IsNothing(s) AndAlso
            (Not s.Equals("")) AndAlso ' New entries
             Not s.Equals("NEW") AndAlso ' Sent but no feedback
             Not s.Equals("COMPLETE") AndAlso ' Sent but no feedback
             Not s.Equals("OK") AndAlso ' HIC says OK
             Not s.Equals("INVALID") AndAlso ' HIC says Invalid, but appears as OK toi user on screen, cannot resend
             Not s.Equals("PROCESSED") Then
                ' DUPLICATE is the only status outside the list above that still blocks
                ' resubmission.
                Return s.Equals("DUPLICATE")
            End If
            ' Reached for Nothing, "" and the five listed statuses. Tracing two inputs:
            ' "PROCESSED" fails the last Not test, skips the block and returns True here.
            ' "processed" passes every Not test, enters the block and returns the result of
            ' comparing it with "DUPLICATE", which is False.
            Return True

        End Get
    End Property

    ''' <summary>
    ''' XPO calls this only for objects newly created in code, not for ones loaded from the
    ''' database, so a stored Resubmitted value is never reset here.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' The base call runs first, so the base class finishes its own setup for a new object
        ' before this class sets its default.
        MyBase.AfterConstruction()
        ' Every new record starts as not resubmitted, and ResubmittedDate stays at
        ' DateTime.MinValue until it is set.
        Resubmitted = False
    End Sub


    ''' <summary>
    ''' Created on first read and kept for the life of the process.
    ''' </summary>
    Shared _Fields As FieldsClass
    ''' <summary>
    ''' Shared, so one FieldsClass serves every instance and every caller. Callers use it as
    ''' MedicareClaimHistory.Fields followed by a member to build criteria paths.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            ' There is no lock, so two threads reading at the same moment may each create an
            ' instance. Both are built the same way, so either one can be kept.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                ' Built with the parameterless constructor, so no prefix is passed, and each path
                ' it produces is a property of this class directly, such as ClaimStatus.
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    ''' <summary>
    ''' Typed names for building CriteriaOperator queries on this class. Each constant is the
    ''' property name used as the query path.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        ''' <summary>
        ''' Public Const values are copied into calling code when that code is compiled. After
        ''' renaming a property, both its constant and every assembly that reads the constant need
        ''' rebuilding, or queries keep using the old name.
        ''' </summary>
        Public Const MedicareClaimHistoryGUIDFieldName As String = "MedicareClaimHistoryGUID"
        Public Const RecordDateTimeFieldName As String = "RecordDateTime"
        ''' <summary>
        ''' For a reference property, the constant is the reference's own name. A criteria on it
        ''' compares the referenced object, while deeper paths go through the matching FieldsClass
        ''' property further down.
        ''' </summary>
        Public Const ClientFieldName As String = "Client"
        Public Const InvoiceFieldName As String = "Invoice"
        Public Const InvoiceItemFieldName As String = "InvoiceItem"
        Public Const ItemCodeFieldName As String = "ItemCode"
        Public Const ClaimAmountFieldName As String = "ClaimAmount"
        Public Const ChargeAmountFieldName As String = "ChargeAmount"
        Public Const AppointmentFieldName As String = "Appointment"
        ''' <summary>
        ''' AppointmentDate and CannotResubmit are not stored, so criteria built on them have no
        ''' database column behind them.
        ''' </summary>
        Public Const AppointmentDateFieldName As String = "AppointmentDate"
        Public Const ClaimIDFieldName As String = "ClaimID"
        Public Const ClaimMessageFieldName As String = "ClaimMessage"
        Public Const ClaimTransactionIDFieldName As String = "ClaimTransactionID"
        Public Const ClaimStatusFieldName As String = "ClaimStatus"
        Public Const ServicingProviderIDFieldName As String = "ServicingProviderID"
        Public Const ReferringProviderIDFieldName As String = "ReferringProviderID"
        Public Const ReferralFieldName As String = "Referral"
        Public Const ItemIndexFieldName As String = "ItemIndex"
        Public Const ClaimTypeFieldName As String = "ClaimType"
        Public Const LastStatusCheckFieldName As String = "LastStatusCheck"
        Public Const AuthGroupIDFieldName As String = "AuthGroupID"
        Public Const claimantAddressLine1FieldName As String = "claimantAddressLine1"
        Public Const claimantAddressLine2FieldName As String = "claimantAddressLine2"
        Public Const claimantAddressLocalityFieldName As String = "claimantAddressLocality"
        Public Const claimantAddressPostcodeFieldName As String = "claimantAddressPostcode"
        Public Const claimantBankAccountNameFieldName As String = "claimantBankAccountName"
        Public Const claimantBankAccountNumberFieldName As String = "claimantBankAccountNumber"
        Public Const claimantBankBSBFieldName As String = "claimantBankBSB"
        Public Const claimantDateOfBirthFieldName As String = "claimantDateOfBirth"
        Public Const claimantMedicareNumberFieldName As String = "claimantMedicareNumber"
        Public Const claimantMedicareRefFieldName As String = "claimantMedicareRef"
        Public Const claimantFamilyNameFieldName As String = "claimantFamilyName"
        Public Const claimantFirstNameFieldName As String = "claimantFirstName"
        Public Const flagsAccountPaidFieldName As String = "flagsAccountPaid"
        Public Const flagsAdmissionAdmissionDateFieldName As String = "flagsAdmissionAdmissionDate"
        Public Const flagsAdmissionDischargeDateFieldName As String = "flagsAdmissionDischargeDate"
        Public Const flagsCertifiedIndFieldName As String = "flagsCertifiedInd"
        Public Const flagsDateOfLodgementFieldName As String = "flagsDateOfLodgement"
        Public Const flagsHospitalIndFieldName As String = "flagsHospitalInd"
        Public Const flagsServiceTypeFieldName As String = "flagsServiceType"
        Public Const flagsTimeOfLodgementFieldName As String = "flagsTimeOfLodgement"
        Public Const itemSCPIdFieldName As String = "itemSCPId"
        Public Const itemAfterCareOverrideFieldName As String = "itemAfterCareOverride"
        Public Const itemDateFieldName As String = "itemDate"
        Public Const itemDentalJawFieldName As String = "itemDentalJaw"
        Public Const itemDentalNumberOfTeethFieldName As String = "itemDentalNumberOfTeeth"
        Public Const itemDentalToothFieldName As String = "itemDentalTooth"
        Public Const itemDistanceFieldName As String = "itemDistance"
        Public Const itemDuplicateServiceOverrideFieldName As String = "itemDuplicateServiceOverride"
        Public Const itemDurationFieldName As String = "itemDuration"
        Public Const itemEquipmentIdFieldName As String = "itemEquipmentId"
        Public Const itemFieldQuantityFieldName As String = "itemFieldQuantity"
        Public Const itemItemNumberFieldName As String = "itemItemNumber"
        Public Const itemLspNumberFieldName As String = "itemLspNumber"
        Public Const itemMultipleProcedureOverrideFieldName As String = "itemMultipleProcedureOverride"
        Public Const itemNumberOfPatientsFieldName As String = "itemNumberOfPatients"
        Public Const itemOpticalScriptFieldName As String = "itemOpticalScript"
        Public Const itemPathologyAccessionDateTimeFieldName As String = "itemPathologyAccessionDateTime"
        Public Const itemPathologyCollectionDateTimeFieldName As String = "itemPathologyCollectionDateTime"
        Public Const itemPatientContributionAmountFieldName As String = "itemPatientContributionAmount"
        Public Const itemRestrictiveOverrideFieldName As String = "itemRestrictiveOverride"
        Public Const itemSecondDeviceIndFieldName As String = "itemSecondDeviceInd"
        Public Const itemSelfDeemedCodeFieldName As String = "itemSelfDeemedCode"
        Public Const itemServiceTextFieldName As String = "itemServiceText"
        Public Const itemTimeFieldName As String = "itemTime"
        Public Const locationNameFieldName As String = "locationName"
        Public Const locationTypeFieldName As String = "locationType"
        Public Const patientAddressLocalityFieldName As String = "patientAddressLocality"
        Public Const patientAddressPostcodeFieldName As String = "patientAddressPostcode"
        Public Const patientAliasFamilyFieldName As String = "patientAliasFamily"
        Public Const patientAliasFirstFieldName As String = "patientAliasFirst"
        Public Const patientDateOfBirthFieldName As String = "patientDateOfBirth"
        Public Const patientDvaAdlCognitiveBehavioralIndFieldName As String = "patientDvaAdlCognitiveBehavioralInd"
        Public Const patientDvaAdlEatingIndFieldName As String = "patientDvaAdlEatingInd"
        Public Const patientDvaAdlPersonalHygieneIndFieldName As String = "patientDvaAdlPersonalHygieneInd"
        Public Const patientDvaAdlToiletingContinenceIndFieldName As String = "patientDvaAdlToiletingContinenceInd"
        Public Const patientDvaAdlToolFieldName As String = "patientDvaAdlTool"
        Public Const patientDvaAdlTransferMobilityIndFieldName As String = "patientDvaAdlTransferMobilityInd"
        Public Const patientDvaDisabilityFieldName As String = "patientDvaDisability"
        Public Const patientDvaDisabilityIndFieldName As String = "patientDvaDisabilityInd"
        Public Const patientDvaNumberFieldName As String = "patientDvaNumber"
        Public Const patientGenderFieldName As String = "patientGender"
        Public Const patientMedicareNumberFieldName As String = "patientMedicareNumber"
        Public Const patientMedicareRefFieldName As String = "patientMedicareRef"
        Public Const patientNameFamilyFieldName As String = "patientNameFamily"
        Public Const patientNameFirstFieldName As String = "patientNameFirst"
        Public Const patientNameSecondFieldName As String = "patientNameSecond"
        Public Const providerPayeeFieldName As String = "providerPayee"
        Public Const referralDateFieldName As String = "referralDate"
        Public Const referralOverrideCodeFieldName As String = "referralOverrideCode"
        Public Const referralPeriodFieldName As String = "referralPeriod"
        Public Const referralPeriodTypeFieldName As String = "referralPeriodType"
        Public Const referralProviderTypeFieldName As String = "referralProviderType"
        Public Const requestDateFieldName As String = "requestDate"
        Public Const requestOverrideCodeFieldName As String = "requestOverrideCode"
        Public Const requestProviderFieldName As String = "requestProvider"
        Public Const requestProviderTypeFieldName As String = "requestProviderType"
        Public Const requestRequestTypeFieldName As String = "requestRequestType"
        Public Const assessmentNoteAssessorFieldName As String = "assessmentNoteAssessor"
        Public Const assessmentNoteCodeFieldName As String = "assessmentNoteCode"
        Public Const assessmentNoteNoteFieldName As String = "assessmentNoteNote"
        Public Const benefitAssessorFieldName As String = "benefitAssessor"
        Public Const benefitBenefitPaidFieldName As String = "benefitBenefitPaid"
        Public Const paymentRunFieldName As String = "paymentRun"
        Public Const ClaimNotesFieldName As String = "ClaimNotes"
        Public Const ResubmittedFieldName As String = "Resubmitted"
        Public Const ResubmittedDateFieldName As String = "ResubmittedDate"
        Public Const PaymentFieldName As String = "Payment"
        Public Const LinkedToMedicareHistoryGuidFieldName As String = "LinkedToMedicareHistoryGuid"
        Public Const CannotResubmitFieldName As String = "CannotResubmit"

        ''' <summary>
        ''' The parameterless form gives paths that start at this class.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes the path prefix used when this class is reached through a reference on another
        ''' type.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            ' The prefix goes to the base FieldsClass, whose GetNestedName uses it when forming
            ' each path. This is how another class's FieldsClass reaches into this one through a
            ' reference.
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each read builds a new OperandProperty. Nothing is cached.
        ''' </summary>
        Public ReadOnly Property MedicareClaimHistoryGUID() As OperandProperty
            Get
                ' GetNestedName is given the constant rather than a literal, so this path matches
                ' MedicareClaimHistoryGUIDFieldName. Comparing
                ' MedicareClaimHistory.Fields.MedicareClaimHistoryGUID with a Guid selects one
                ' record by key.
                Return New OperandProperty(GetNestedName(MedicareClaimHistoryGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property RecordDateTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RecordDateTimeFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Reference properties return the referenced type's FieldsClass under this property's
        ''' path, so criteria can continue into that type's members. Plain values return an
        ''' OperandProperty instead.
        ''' </summary>
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                ' Client.FieldsClass receives this property's nested name as its prefix, so its
                ' members produce paths that begin at Client and continue into the Client type.
                Return New Client.FieldsClass(GetNestedName(ClientFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Invoice and Payment both return GeneralLedger.FieldsClass but under different names, so
        ''' a criteria through Invoice and one through Payment follow different links and can reach
        ''' different GeneralLedger rows.
        ''' </summary>
        Public ReadOnly Property Invoice() As GeneralLedger.FieldsClass
            Get
                Return New GeneralLedger.FieldsClass(GetNestedName(InvoiceFieldName))
            End Get
        End Property

        Public ReadOnly Property InvoiceItem() As InvoicesItems.FieldsClass
            Get
                ' InvoiceItem is the associated end, so paths through here follow the same link
                ' XPO uses for the collection on InvoicesItems.
                Return New InvoicesItems.FieldsClass(GetNestedName(InvoiceItemFieldName))
            End Get
        End Property

        Public ReadOnly Property ItemCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemCodeFieldName))
            End Get
        End Property

        Public ReadOnly Property ClaimAmount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClaimAmountFieldName))
            End Get
        End Property

        Public ReadOnly Property ChargeAmount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ChargeAmountFieldName))
            End Get
        End Property

        Public ReadOnly Property Appointment() As Appointments.FieldsClass
            Get
                Return New Appointments.FieldsClass(GetNestedName(AppointmentFieldName))
            End Get
        End Property

        Public ReadOnly Property AppointmentDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentDateFieldName))
            End Get
        End Property

        Public ReadOnly Property ClaimID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClaimIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ClaimMessage() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClaimMessageFieldName))
            End Get
        End Property

        Public ReadOnly Property ClaimTransactionID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClaimTransactionIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' A criteria on this path compares stored text the way the database does, which may ignore
        ''' case depending on its collation. CannotResubmit compares case-sensitively in memory, so
        ''' the two can disagree about a value such as "ok".
        ''' </summary>
        Public ReadOnly Property ClaimStatus() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClaimStatusFieldName))
            End Get
        End Property

        Public ReadOnly Property ServicingProviderID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ServicingProviderIDFieldName))
            End Get
        End Property

        Public ReadOnly Property ReferringProviderID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferringProviderIDFieldName))
            End Get
        End Property

        Public ReadOnly Property Referral() As Referral.FieldsClass
            Get
                ' Paths through here follow the Referral reference, not the referral text columns.
                ' A criteria on Fields.referralDate reads the stored text instead.
                Return New Referral.FieldsClass(GetNestedName(ReferralFieldName))
            End Get
        End Property

        Public ReadOnly Property ItemIndex() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemIndexFieldName))
            End Get
        End Property

        Public ReadOnly Property ClaimType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClaimTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property LastStatusCheck() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LastStatusCheckFieldName))
            End Get
        End Property

        Public ReadOnly Property AuthGroupID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AuthGroupIDFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantAddressLine1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantAddressLine1FieldName))
            End Get
        End Property

        Public ReadOnly Property claimantAddressLine2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantAddressLine2FieldName))
            End Get
        End Property

        Public ReadOnly Property claimantAddressLocality() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantAddressLocalityFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantAddressPostcode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantAddressPostcodeFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantBankAccountName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantBankAccountNameFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantBankAccountNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantBankAccountNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantBankBSB() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantBankBSBFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantDateOfBirth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantDateOfBirthFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantMedicareNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantMedicareNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantMedicareRef() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantMedicareRefFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantFamilyName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantFamilyNameFieldName))
            End Get
        End Property

        Public ReadOnly Property claimantFirstName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(claimantFirstNameFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsAccountPaid() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsAccountPaidFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsAdmissionAdmissionDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsAdmissionAdmissionDateFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsAdmissionDischargeDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsAdmissionDischargeDateFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsCertifiedInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsCertifiedIndFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsDateOfLodgement() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsDateOfLodgementFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsHospitalInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsHospitalIndFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsServiceType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsServiceTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property flagsTimeOfLodgement() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(flagsTimeOfLodgementFieldName))
            End Get
        End Property

        Public ReadOnly Property itemSCPId() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemSCPIdFieldName))
            End Get
        End Property

        Public ReadOnly Property itemAfterCareOverride() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemAfterCareOverrideFieldName))
            End Get
        End Property

        Public ReadOnly Property itemDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemDateFieldName))
            End Get
        End Property

        Public ReadOnly Property itemDentalJaw() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemDentalJawFieldName))
            End Get
        End Property

        Public ReadOnly Property itemDentalNumberOfTeeth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemDentalNumberOfTeethFieldName))
            End Get
        End Property

        Public ReadOnly Property itemDentalTooth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemDentalToothFieldName))
            End Get
        End Property

        Public ReadOnly Property itemDistance() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemDistanceFieldName))
            End Get
        End Property

        Public ReadOnly Property itemDuplicateServiceOverride() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemDuplicateServiceOverrideFieldName))
            End Get
        End Property

        Public ReadOnly Property itemDuration() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemDurationFieldName))
            End Get
        End Property

        Public ReadOnly Property itemEquipmentId() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemEquipmentIdFieldName))
            End Get
        End Property

        Public ReadOnly Property itemFieldQuantity() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemFieldQuantityFieldName))
            End Get
        End Property

        Public ReadOnly Property itemItemNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemItemNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property itemLspNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemLspNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property itemMultipleProcedureOverride() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemMultipleProcedureOverrideFieldName))
            End Get
        End Property

        Public ReadOnly Property itemNumberOfPatients() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemNumberOfPatientsFieldName))
            End Get
        End Property

        Public ReadOnly Property itemOpticalScript() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemOpticalScriptFieldName))
            End Get
        End Property

        Public ReadOnly Property itemPathologyAccessionDateTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemPathologyAccessionDateTimeFieldName))
            End Get
        End Property

        Public ReadOnly Property itemPathologyCollectionDateTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemPathologyCollectionDateTimeFieldName))
            End Get
        End Property

        Public ReadOnly Property itemPatientContributionAmount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemPatientContributionAmountFieldName))
            End Get
        End Property

        Public ReadOnly Property itemRestrictiveOverride() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemRestrictiveOverrideFieldName))
            End Get
        End Property

        Public ReadOnly Property itemSecondDeviceInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemSecondDeviceIndFieldName))
            End Get
        End Property

        Public ReadOnly Property itemSelfDeemedCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemSelfDeemedCodeFieldName))
            End Get
        End Property

        Public ReadOnly Property itemServiceText() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemServiceTextFieldName))
            End Get
        End Property

        Public ReadOnly Property itemTime() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(itemTimeFieldName))
            End Get
        End Property

        Public ReadOnly Property locationName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(locationNameFieldName))
            End Get
        End Property

        Public ReadOnly Property locationType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(locationTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property patientAddressLocality() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientAddressLocalityFieldName))
            End Get
        End Property

        Public ReadOnly Property patientAddressPostcode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientAddressPostcodeFieldName))
            End Get
        End Property

        Public ReadOnly Property patientAliasFamily() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientAliasFamilyFieldName))
            End Get
        End Property

        Public ReadOnly Property patientAliasFirst() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientAliasFirstFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDateOfBirth() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDateOfBirthFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaAdlCognitiveBehavioralInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaAdlCognitiveBehavioralIndFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaAdlEatingInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaAdlEatingIndFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaAdlPersonalHygieneInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaAdlPersonalHygieneIndFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaAdlToiletingContinenceInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaAdlToiletingContinenceIndFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaAdlTool() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaAdlToolFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaAdlTransferMobilityInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaAdlTransferMobilityIndFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaDisability() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaDisabilityFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaDisabilityInd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaDisabilityIndFieldName))
            End Get
        End Property

        Public ReadOnly Property patientDvaNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientDvaNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property patientGender() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientGenderFieldName))
            End Get
        End Property

        Public ReadOnly Property patientMedicareNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientMedicareNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property patientMedicareRef() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientMedicareRefFieldName))
            End Get
        End Property

        Public ReadOnly Property patientNameFamily() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientNameFamilyFieldName))
            End Get
        End Property

        Public ReadOnly Property patientNameFirst() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientNameFirstFieldName))
            End Get
        End Property

        Public ReadOnly Property patientNameSecond() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(patientNameSecondFieldName))
            End Get
        End Property

        Public ReadOnly Property providerPayee() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(providerPayeeFieldName))
            End Get
        End Property

        Public ReadOnly Property referralDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(referralDateFieldName))
            End Get
        End Property

        Public ReadOnly Property referralOverrideCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(referralOverrideCodeFieldName))
            End Get
        End Property

        Public ReadOnly Property referralPeriod() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(referralPeriodFieldName))
            End Get
        End Property

        Public ReadOnly Property referralPeriodType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(referralPeriodTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property referralProviderType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(referralProviderTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property requestDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(requestDateFieldName))
            End Get
        End Property

        Public ReadOnly Property requestOverrideCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(requestOverrideCodeFieldName))
            End Get
        End Property

        Public ReadOnly Property requestProvider() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(requestProviderFieldName))
            End Get
        End Property

        Public ReadOnly Property requestProviderType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(requestProviderTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property requestRequestType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(requestRequestTypeFieldName))
            End Get
        End Property

        Public ReadOnly Property assessmentNoteAssessor() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(assessmentNoteAssessorFieldName))
            End Get
        End Property

        Public ReadOnly Property assessmentNoteCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(assessmentNoteCodeFieldName))
            End Get
        End Property

        Public ReadOnly Property assessmentNoteNote() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(assessmentNoteNoteFieldName))
            End Get
        End Property

        Public ReadOnly Property benefitAssessor() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(benefitAssessorFieldName))
            End Get
        End Property

        Public ReadOnly Property benefitBenefitPaid() As OperandProperty
            Get
                ' A Decimal column, so a criteria can compare it directly with ClaimAmount, for
                ' example to find records whose paid benefit is below the claimed amount.
                Return New OperandProperty(GetNestedName(benefitBenefitPaidFieldName))
            End Get
        End Property

        Public ReadOnly Property paymentRun() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(paymentRunFieldName))
            End Get
        End Property

        Public ReadOnly Property ClaimNotes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClaimNotesFieldName))
            End Get
        End Property

        Public ReadOnly Property Resubmitted() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ResubmittedFieldName))
            End Get
        End Property

        Public ReadOnly Property ResubmittedDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ResubmittedDateFieldName))
            End Get
        End Property

        Public ReadOnly Property Payment() As GeneralLedger.FieldsClass
            Get
                Return New GeneralLedger.FieldsClass(GetNestedName(PaymentFieldName))
            End Get
        End Property

        Public ReadOnly Property LinkedToMedicareHistoryGuid() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LinkedToMedicareHistoryGuidFieldName))
            End Get
        End Property

        Public ReadOnly Property CannotResubmit() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CannotResubmitFieldName))
            End Get
        End Property
    End Class

End Class
