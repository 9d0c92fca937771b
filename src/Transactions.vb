' Describes one ledger row for a client, with its date, type, amount, payment and invoice details.
' The class is a NonPersistent XPLiteObject, so no table is mapped and no optimistic-locking or
' deferred-deletion columns are added. Rows are keyed by GLGUID and filled through setters that
' notify on change.
Imports DevExpress.Xpo

<NonPersistent()> Public Class Transactions
    Inherits XPLiteObject

    ''' <summary>
    ''' All three constructors are Protected, so instances are not created with New from outside the
    ''' class or its subclasses.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub
    Protected Sub New(ByVal Session As Session)
        MyBase.New(Session)
    End Sub
    Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub
    Private _gLGUID As System.Guid
    <Key()> Public Property GLGUID() As System.Guid
        Get
            Return _gLGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("GLGUID", _gLGUID, value)
        End Set
    End Property

    Private _clientGUID As System.Guid
    Public Property ClientGUID() As System.Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("ClientGUID", _clientGUID, value)
        End Set
    End Property


    Private _gLReferenceToClientGUID As System.Guid
    ''' <summary>
    ''' GLReferenceToClientGUID is a separate Guid from ClientGUID, and nothing here keeps the two
    ''' in step.
    ''' </summary>
    Public Property GLReferenceToClientGUID() As System.Guid
        Get
            Return _gLReferenceToClientGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue("GLReferenceToClientGUID", _gLReferenceToClientGUID, value)
        End Set
    End Property

    Private _gLTransactionDateTime As Date

    Public Property GLTransactionDateTime() As Date
        Get
            Return _gLTransactionDateTime
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("GLTransactionDateTime", _gLTransactionDateTime, Value)
        End Set
    End Property

    Private _gLTransactionTypeID As Integer

    ''' <summary>
    ''' The type, paid-by and status codes are plain Integers with no enum or lookup reference here,
    ''' so their meaning is set by the code that fills them.
    ''' </summary>
    Public Property GLTransactionTypeID() As Integer
        Get
            Return _gLTransactionTypeID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("GLTransactionTypeID", _gLTransactionTypeID, Value)
        End Set
    End Property

    Private _gLAmount As Decimal

    ''' <summary>
    ''' GLAmount and AmountPaid are Decimal, so base-10 values such as 0.10 add exactly; nothing
    ''' here relates one amount to the other.
    ''' </summary>
    Public Property GLAmount() As Decimal
        Get
            Return _gLAmount
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("GLAmount", _gLAmount, Value)
        End Set
    End Property

    Private _gLID As Integer

    Public Property GLID() As Integer
        Get
            Return _gLID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("GLID", _gLID, Value)
        End Set
    End Property

    Private _gLPaidByEntryTypeID As Integer

    Public Property GLPaidByEntryTypeID() As Integer
        Get
            Return _gLPaidByEntryTypeID
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("GLPaidByEntryTypeID", _gLPaidByEntryTypeID, Value)
        End Set
    End Property


    Private _invoicePrinted As Boolean
    Public Property InvoicePrinted() As Boolean
        Get
            Return _invoicePrinted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("InvoicePrinted", _invoicePrinted, value)
        End Set
    End Property


    Private _invoiceStatus As Integer
    Public Property InvoiceStatus() As Integer
        Get
            Return _invoiceStatus
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("InvoiceStatus", _invoiceStatus, value)
        End Set
    End Property

    Private _amountPaid As Decimal
    Public Property AmountPaid() As Decimal
        Get
            Return _amountPaid
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("AmountPaid", _amountPaid, value)
        End Set
    End Property

    Private _clientQty As Integer
    ''' <summary>
    ''' ClientQty is an Integer count with no range check.
    ''' </summary>
    Public Property ClientQty() As Integer
        Get
            Return _clientQty
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ClientQty", _clientQty, value)
        End Set
    End Property
End Class
