' Defines a persisted XPO record of one health fund claim transaction. It holds the request and
' response payloads, the amounts, the fund, provider and terminal identifiers, the timestamps, the
' status codes and the payment details, plus a link to a general ledger entry. Every setter routes
' through SetPropertyValue, so XPO sees each change and tracks the object as modified until its
' session commits it. A newly created object gets its GUID key in AfterConstruction, while one
' loaded from the database keeps its stored key. The nested FieldsClass, reached through the
' shared Fields property, turns each property name into a criteria operand, so queries can be
' built without spelling names as literal strings.
Imports DevExpress.Xpo

''' <summary>
''' The shown constructors all pass an XPO Session (and optionally class metadata) to MPBaseObject,
''' so every usable instance belongs to a session and is saved through it.
''' </summary>
Public Class HealthFundClaims : Inherits MPBaseObject

    ''' <summary>
    ''' Backing field for the primary key; it is Guid.Empty until AfterConstruction assigns a fresh
    ''' value or XPO loads the stored one.
    ''' </summary>
    Private _claimGUID As System.Guid
    ''' <summary>
    ''' Key is declared without auto-generation, so XPO takes whatever value is assigned here.
    ''' AfterConstruction supplies it, and two objects given the same GUID would share one primary
    ''' key.
    ''' </summary>
    <Key> Public Property ClaimGUID() As System.Guid
        Get
            Return _claimGUID
        End Get
        Set(ByVal Value As System.Guid)
            ' The name string must match the property name exactly, because XPO raises the change
            ' notification under that name. Renaming the property without also changing this
            ' string and ClaimGUIDFieldName splits them apart; the same holds for every setter
            ' below.
            SetPropertyValue("ClaimGUID", _claimGUID, Value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the referenced ledger object; only that object's key is written, into the GLGUID
    ''' column, and XPO resolves the object again on load.
    ''' </summary>
    Private fGeneralLedger As GeneralLedger
    ''' <summary>
    ''' Persistent fixes the column name, so the property can be renamed without changing the table.
    ''' Association names the relationship, and XPO pairs this reference with the collection
    ''' property that declares the same name.
    ''' </summary>
    <Persistent("GLGUID"), Association("GeneralLedger-HealthFundClaims")>
    Public Property GeneralLedger As GeneralLedger
        Get
            Return fGeneralLedger
        End Get
        Set(value As GeneralLedger)
            ' Assigning Nothing detaches the claim from its ledger entry, leaving the GLGUID
            ' column empty when saved.
            SetPropertyValue("GeneralLedger", fGeneralLedger, value)
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 until set; nothing in this class checks the value against any other record.
    ''' </summary>
    Private _userID As Integer
    Public Property UserID As Integer
        Get
            Return _userID
        End Get
        Set(value As Integer)
            SetPropertyValue("UserID", _userID, value)
        End Set
    End Property

    ''' <summary>
    ''' No collection of items exists in this class to count, so whatever the caller assigns is what
    ''' gets saved.
    ''' </summary>
    Private _claimItemCount As Integer
    Public Property ClaimItemCount As Integer
        Get
            Return _claimItemCount
        End Get
        Set(value As Integer)
            SetPropertyValue("ClaimItemCount", _claimItemCount, value)
        End Set
    End Property

    ''' <summary>
    ''' Decimal keeps currency amounts exact: adding 0.10 three times gives exactly 0.30, where
    ''' Double would drift. The value is 0 until assigned.
    ''' </summary>
    Private _totalClaimAmount As Decimal
    Public Property TotalClaimAmount As Decimal
        Get
            Return _totalClaimAmount
        End Get
        Set(value As Decimal)
            SetPropertyValue("TotalClaimAmount", _totalClaimAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Raw request text kept alongside the individual fields. This class never parses it, so the
    ''' text and the fields can disagree if a caller updates only one of them.
    ''' </summary>
    Private _payloadRequest As String
    Public Property PayloadRequest() As String
        Get
            Return _payloadRequest
        End Get
        Set(value As String)
            SetPropertyValue("PayloadRequest", _payloadRequest, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as given, next to the parsed response fields such as ResponseCode and
    ''' ResponseDateTime; nothing here keeps the two in step.
    ''' </summary>
    Private _payloadResponse As String
    Public Property PayloadResponse() As String
        Get
            Return _payloadResponse
        End Get
        Set(value As String)
            SetPropertyValue("PayloadResponse", _payloadResponse, value)
        End Set
    End Property

    Private _freeText As String
    Public Property FreeText() As String
        Get
            Return _freeText
        End Get
        Set(value As String)
            SetPropertyValue("FreeText", _freeText, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of TotalClaimAmount, TotalRebateAmount and BenefitAmount. No setter
    ''' derives one from another, so a caller changing one amount must update the related ones
    ''' itself.
    ''' </summary>
    Private _totalGapAmount As Decimal
    Public Property TotalGapAmount As Decimal
        Get
            Return _totalGapAmount
        End Get
        Set(value As Decimal)
            SetPropertyValue("TotalGapAmount", _totalGapAmount, value)
        End Set
    End Property

    Private _memberNumber As String
    Public Property MemberNumber As String
        Get
            Return _memberNumber
        End Get
        Set(value As String)
            SetPropertyValue("MemberNumber", _memberNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' The array is held by reference. Changing an element of the returned array alters this
    ''' object's data without passing through the setter, so XPO is not notified; assign a new array
    ''' to register a change.
    ''' </summary>
    Private _messages() As String
    Public Property Messages As String()
        Get
            Return _messages
        End Get
        Set(value As String())
            SetPropertyValue("Messages", _messages, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so a code with leading zeros survives unchanged: "01" stays distinct from "1".
    ''' </summary>
    Private _responseCode As String
    Public Property ResponseCode As String
        Get
            Return _responseCode
        End Get
        Set(value As String)
            SetPropertyValue("ResponseCode", _responseCode, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; this class does not look it up from ResponseCode, so the two can be set
    ''' independently.
    ''' </summary>
    Private _responseCodeDescription As String
    Public Property ResponseCodeDescription As String
        Get
            Return _responseCodeDescription
        End Get
        Set(value As String)
            SetPropertyValue("ResponseCodeDescription", _responseCodeDescription, value)
        End Set
    End Property

    Private _healthFundName As String
    Public Property HealthFundName As String
        Get
            Return _healthFundName
        End Get
        Set(value As String)
            SetPropertyValue("HealthFundName", _healthFundName, value)
        End Set
    End Property

    ''' <summary>
    ''' Held as a string rather than a number, so any leading zeros or letters are preserved exactly
    ''' as received.
    ''' </summary>
    Private _healthFundID As String
    Public Property HealthFundID As String
        Get
            Return _healthFundID
        End Get
        Set(value As String)
            SetPropertyValue("HealthFundID", _healthFundID, value)
        End Set
    End Property

    Private _healthFundDigits As String
    Public Property HealthFundDigits As String
        Get
            Return _healthFundDigits
        End Get
        Set(value As String)
            SetPropertyValue("HealthFundDigits", _healthFundDigits, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of ProviderMID further down; no setter relates the two.
    ''' </summary>
    Private _providerID As String
    Public Property ProviderID As String
        Get
            Return _providerID
        End Get
        Set(value As String)
            SetPropertyValue("ProviderID", _providerID, value)
        End Set
    End Property

    Private _serviceType As String
    ''' <summary>
    ''' Size(1) makes the database column one character wide, so only a single-character service
    ''' type fits.
    ''' </summary>
    <Size(1)>
    Public Property ServiceType As String
        Get
            Return _serviceType
        End Get
        Set(value As String)
            SetPropertyValue("ServiceType", _serviceType, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds DateTime.MinValue until assigned, and by type alone that value cannot be told apart
    ''' from a real time.
    ''' </summary>
    Private _settlementDateTime As DateTime
    Public Property SettlementDateTime As DateTime
        Get
            Return _settlementDateTime
        End Get
        Set(value As DateTime)
            SetPropertyValue("SettlementDateTime", _settlementDateTime, value)
        End Set
    End Property

    ''' <summary>
    ''' Another independent decimal amount, 0 by default, with no link to the other totals in this
    ''' class.
    ''' </summary>
    Private _totalRebateAmount As Decimal
    Public Property TotalRebateAmount As Decimal
        Get
            Return _totalRebateAmount
        End Get
        Set(value As Decimal)
            SetPropertyValue("TotalRebateAmount", _totalRebateAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept separate from TerminalDateTime and ResponseDateTime, so each timestamp records its own
    ''' moment and setting one leaves the others untouched.
    ''' </summary>
    Private _transactionDateTime As DateTime
    Public Property TransactionDateTime As DateTime
        Get
            Return _transactionDateTime
        End Get
        Set(value As DateTime)
            SetPropertyValue("TransactionDateTime", _transactionDateTime, value)
        End Set
    End Property

    ''' <summary>
    ''' Free text with no uniqueness rule in this class; two claims may carry the same value.
    ''' </summary>
    Private _transactionID As String
    Public Property TransactionID As String
        Get
            Return _transactionID
        End Get
        Set(value As String)
            SetPropertyValue("TransactionID", _transactionID, value)
        End Set
    End Property

    ''' <summary>
    ''' Separate from ResponseCode, so recording this code leaves the original response code in
    ''' place.
    ''' </summary>
    Private _voidResponseCode As String
    Public Property VoidResponseCode As String
        Get
            Return _voidResponseCode
        End Get
        Set(value As String)
            SetPropertyValue("VoidResponseCode", _voidResponseCode, value)
        End Set
    End Property

    ''' <summary>
    ''' DateTime carries no time zone offset, so callers must agree on one convention when comparing
    ''' it with the other timestamps.
    ''' </summary>
    Private _terminalDateTime As DateTime
    Public Property TerminalDateTime As DateTime
        Get
            Return _terminalDateTime
        End Get
        Set(value As DateTime)
            SetPropertyValue("TerminalDateTime", _terminalDateTime, value)
        End Set
    End Property

    Private _responseDateTime As DateTime
    Public Property ResponseDateTime As DateTime
        Get
            Return _responseDateTime
        End Get
        Set(value As DateTime)
            SetPropertyValue("ResponseDateTime", _responseDateTime, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as given and never read elsewhere in this class.
    ''' </summary>
    Private _refTag As String
    Public Property RefTag As String
        Get
            Return _refTag
        End Get
        Set(value As String)
            SetPropertyValue("RefTag", _refTag, value)
        End Set
    End Property

    ''' <summary>
    ''' Any string is accepted, because no list of allowed statuses is enforced here.
    ''' </summary>
    Private _claimStatus As String
    Public Property ClaimStatus As String
        Get
            Return _claimStatus
        End Get
        Set(value As String)
            SetPropertyValue("ClaimStatus", _claimStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from ResponseCode, so the value from a reconciliation can differ from the
    ''' original response without overwriting it.
    ''' </summary>
    Private _reconHFResponseCode As String
    Public Property ReconHFResponseCode As String
        Get
            Return _reconHFResponseCode
        End Get
        Set(value As String)
            SetPropertyValue("ReconHFResponseCode", _reconHFResponseCode, value)
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 0 and is not computed from the totals above.
    ''' </summary>
    Private _benefitAmount As Decimal
    Public Property BenefitAmount As Decimal
        Get
            Return _benefitAmount
        End Get
        Set(value As Decimal)
            SetPropertyValue("BenefitAmount", _benefitAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as a string, so any leading zeros survive, and it is not validated for length or
    ''' format.
    ''' </summary>
    Private _bsb As String
    Public Property BSB As String
        Get
            Return _bsb
        End Get
        Set(value As String)
            SetPropertyValue("BSB", _bsb, value)
        End Set
    End Property

    ''' <summary>
    ''' Like BSB, kept as text so leading zeros are preserved.
    ''' </summary>
    Private _accountNumber As String
    Public Property AccountNumber As String
        Get
            Return _accountNumber
        End Get
        Set(value As String)
            SetPropertyValue("AccountNumber", _accountNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; nothing links it to TransactionID or RefTag.
    ''' </summary>
    Private _paymentReference As String
    Public Property PaymentReference As String
        Get
            Return _paymentReference
        End Get
        Set(value As String)
            SetPropertyValue("PaymentReference", _paymentReference, value)
        End Set
    End Property

    Private _providerMID As String
    Public Property ProviderMID As String
        Get
            Return _providerMID
        End Get
        Set(value As String)
            SetPropertyValue("ProviderMID", _providerMID, value)
        End Set
    End Property

    ''' <summary>
    ''' Plain stored string with the same change notification as every other property.
    ''' </summary>
    Private _TID As String
    Public Property TID As String
        Get
            Return _TID
        End Get
        Set(value As String)
            SetPropertyValue("TID", _TID, value)
        End Set
    End Property

    ''' <summary>
    ''' Held separately from ClaimStatus, so a reconciliation result never replaces the status set
    ''' at claim time.
    ''' </summary>
    Private _reconciliationClaimStatus As String
    Public Property ReconciliationClaimStatus As String
        Get
            Return _reconciliationClaimStatus
        End Get
        Set(value As String)
            SetPropertyValue("ReconciliationClaimStatus", _reconciliationClaimStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Private, so no outside code can create a claim without a session.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Normal way to create a claim: the object joins the given session, and when that session is
    ''' not loading objects, XPO calls AfterConstruction, which assigns the key.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Protected overload that passes explicit XPO class metadata through to the base, for
    ''' subclasses or infrastructure that already hold it.
    ''' </summary>
    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' XPO runs this only for objects created in code, not for rows it loads, so a stored key is
    ''' never overwritten. The base call comes first so its initialisation finishes before the key
    ''' is set.
    ''' </summary>
    Public Overloads Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Goes through the property setter, so the new key is recorded as a change like any other
        ' value.
        ClaimGUID = System.Guid.NewGuid()
    End Sub

    ''' <summary>
    ''' A single cached instance shared by every caller, created on first use.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Shadows hides the base Fields, so HealthFundClaims.Fields returns this class's operands. The
    ''' first read creates the instance, and later reads return the same one.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Builds criteria operands by property path. An instance made with a prefix yields names under
    ''' that prefix, which lets instances nest to form paths through references.
    ''' </summary>
    Public Class FieldsClass : Inherits PersistentBase.FieldsClass

        ''' <summary>
        ''' With no prefix, operands use bare names, so ClaimGUID resolves to "ClaimGUID".
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' With a prefix such as "Claims", GetNestedName joins it with a dot, so ClaimGUID resolves
        ''' to "Claims.ClaimGUID".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' The constant must equal the persistent property name. Criteria built from it are
        ''' resolved by name when the query runs, so a mismatch shows up only then.
        ''' </summary>
        Public Const ClaimGUIDFieldName As String = "ClaimGUID"
        ''' <summary>
        ''' A new operand is built on every read, so callers can combine the results in expressions
        ''' without sharing instances.
        ''' </summary>
        Public ReadOnly Property ClaimGUID() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ClaimGUIDFieldName))
            End Get
        End Property

        Public Const GeneralLedgerFieldName As String = "GeneralLedger"
        ''' <summary>
        ''' Returns the ledger's own FieldsClass prefixed with this path, so Fields.GeneralLedger.X
        ''' builds "GeneralLedger.X" and the criteria follows the reference into the ledger record.
        ''' </summary>
        Public ReadOnly Property GeneralLedger As GeneralLedger.FieldsClass
            Get
                Return New GeneralLedger.FieldsClass(GetNestedName(GeneralLedgerFieldName))
            End Get
        End Property

        Public Const UserIDFieldName As String = "UserID"
        Public ReadOnly Property UserID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(UserIDFieldName))
            End Get
        End Property

        Public Const ClaimItemCountFieldName As String = "ClaimItemCount"
        Public ReadOnly Property ClaimItemCount As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ClaimItemCountFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Gives a decimal operand that can be compared with numeric values in criteria, as the
        ''' property it names is stored as Decimal.
        ''' </summary>
        Public Const TotalClaimAmountFieldName As String = "TotalClaimAmount"
        Public ReadOnly Property TotalClaimAmount As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(TotalClaimAmountFieldName))
            End Get
        End Property

        Public Const PayloadRequestFieldName As String = "PayloadRequest"
        Public ReadOnly Property PayloadRequest() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(PayloadRequestFieldName))
            End Get
        End Property

        Public Const PayloadResponseFieldName As String = "PayloadResponse"
        Public ReadOnly Property PayloadResponse() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(PayloadResponseFieldName))
            End Get
        End Property

        Public Const FreeTextFieldName As String = "FreeText"
        Public ReadOnly Property FreeText() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(FreeTextFieldName))
            End Get
        End Property

        Public Const TotalGapAmountFieldName As String = "TotalGapAmount"
        Public ReadOnly Property TotalGapAmount As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(TotalGapAmountFieldName))
            End Get
        End Property

        Public Const MemberNumberFieldName As String = "MemberNumber"
        Public ReadOnly Property MemberNumber As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(MemberNumberFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Refers to the array-typed property by name; as with the other operands, only the name is
        ''' checked, and only when a query runs.
        ''' </summary>
        Public Const MessagesFieldName As String = "Messages"
        Public ReadOnly Property Messages As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(MessagesFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Compares as text, so "01" and "1" do not match in criteria built from this operand.
        ''' </summary>
        Public Const ResponseCodeFieldName As String = "ResponseCode"
        Public ReadOnly Property ResponseCode As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ResponseCodeFieldName))
            End Get
        End Property

        Public Const ResponseCodeDescriptionFieldName As String = "ResponseCodeDescription"
        Public ReadOnly Property ResponseCodeDescription As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ResponseCodeDescriptionFieldName))
            End Get
        End Property

        Public Const HealthFundNameFieldName As String = "HealthFundName"
        Public ReadOnly Property HealthFundName As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HealthFundNameFieldName))
            End Get
        End Property

        Public Const HealthFundIDFieldName As String = "HealthFundID"
        Public ReadOnly Property HealthFundID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HealthFundIDFieldName))
            End Get
        End Property

        Public Const HealthFundDigitsFieldName As String = "HealthFundDigits"
        Public ReadOnly Property HealthFundDigits As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(HealthFundDigitsFieldName))
            End Get
        End Property

        Public Const ProviderIDFieldName As String = "ProviderID"
        Public ReadOnly Property ProviderID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ProviderIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' The stored column holds one character, so comparisons against longer strings cannot
        ''' match stored values.
        ''' </summary>
        Public Const ServiceTypeFieldName As String = "ServiceType"
        Public ReadOnly Property ServiceType As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ServiceTypeFieldName))
            End Get
        End Property

        Public Const SettlementDateTimeFieldName As String = "SettlementDateTime"
        Public ReadOnly Property SettlementDateTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(SettlementDateTimeFieldName))
            End Get
        End Property

        Public Const TotalRebateAmountFieldName As String = "TotalRebateAmount"
        Public ReadOnly Property TotalRebateAmount As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(TotalRebateAmountFieldName))
            End Get
        End Property

        Public Const TransactionDateTimeFieldName As String = "TransactionDateTime"
        Public ReadOnly Property TransactionDateTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(TransactionDateTimeFieldName))
            End Get
        End Property

        ''' <summary>
        ''' When used through a prefixed FieldsClass, this resolves to a dotted path such as
        ''' "Claims.TransactionID".
        ''' </summary>
        Public Const TransactionIDFieldName As String = "TransactionID"
        Public ReadOnly Property TransactionID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(TransactionIDFieldName))
            End Get
        End Property

        Public Const VoidResponseCodeFieldName As String = "VoidResponseCode"
        Public ReadOnly Property VoidResponseCode As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(VoidResponseCodeFieldName))
            End Get
        End Property

        Public Const TerminalDateTimeFieldName As String = "TerminalDateTime"
        Public ReadOnly Property TerminalDateTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(TerminalDateTimeFieldName))
            End Get
        End Property

        Public Const ResponseDateTimeFieldName As String = "ResponseDateTime"
        Public ReadOnly Property ResponseDateTime As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ResponseDateTimeFieldName))
            End Get
        End Property

        Public Const RefTagFieldName As String = "RefTag"
        Public ReadOnly Property RefTag As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(RefTagFieldName))
            End Get
        End Property

        Public Const ClaimStatusFieldName As String = "ClaimStatus"
        Public ReadOnly Property ClaimStatus As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ClaimStatusFieldName))
            End Get
        End Property

        ''' <summary>
        ''' The constant keeps the property's name as it stands, so it must change together with the
        ''' property if the property is renamed.
        ''' </summary>
        Public Const ReconHFResponseCodeFieldName As String = "ReconHFResponseCode"
        Public ReadOnly Property ReconHFResponseCode As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ReconHFResponseCodeFieldName))
            End Get
        End Property

        Public Const BenefitAmountFieldName As String = "BenefitAmount"
        Public ReadOnly Property BenefitAmount As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(BenefitAmountFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Compares as text, so leading zeros in the stored value take part in equality tests.
        ''' </summary>
        Public Const BSBFieldName As String = "BSB"
        Public ReadOnly Property BSB As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(BSBFieldName))
            End Get
        End Property

        Public Const AccountNumberFieldName As String = "AccountNumber"
        Public ReadOnly Property AccountNumber As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(AccountNumberFieldName))
            End Get
        End Property

        Public Const PaymentReferenceFieldName As String = "PaymentReference"
        Public ReadOnly Property PaymentReference As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(PaymentReferenceFieldName))
            End Get
        End Property

        Public Const ProviderMIDFieldName As String = "ProviderMID"
        Public ReadOnly Property ProviderMID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ProviderMIDFieldName))
            End Get
        End Property

        Public Const TIDFieldName As String = "TID"
        Public ReadOnly Property TID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(TIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Last operand in the class. A new persistent property needs its own constant and operand
        ''' here before it can be reached through Fields.
        ''' </summary>
        Public Const ReconciliationClaimStatusFieldName As String = "ReconciliationClaimStatus"
        Public ReadOnly Property ReconciliationClaimStatus As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ReconciliationClaimStatusFieldName))
            End Get
        End Property

    End Class

End Class
