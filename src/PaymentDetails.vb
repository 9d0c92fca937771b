Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' Not stored in its own table and not audited. The auto-properties below bypass SetPropertyValue,
''' so setting them raises no change notification.
''' </summary>
<NonPersistent()>
Public Class PaymentDetails
    Inherits DevExpress.Xpo.XPLiteObject

    ''' <summary>
    ''' Creates an instance without passing a session to the base class; being Protected, only this
    ''' class and its subclasses can call it.
    ''' </summary>
    Protected Sub New()
    End Sub

    ''' <summary>
    ''' The usual way to create one: the object is tied to the given session through the base
    ''' XPLiteObject constructor.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Lets a caller supply class metadata explicitly instead of leaving the base class to resolve
    ''' it.
    ''' </summary>
    Protected Sub New(ByVal session As DevExpress.Xpo.Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' These are plain storage. Invoice and GLRecord share the type GeneralLedger, and Method (a
    ''' Guid) sits beside PayMethodName (a PayMethod object), but nothing in this class keeps such
    ''' pairs consistent.
    ''' </summary>
    Public Property ProcessedBy As Integer
    Public Property TransactionType() As TransactionType
    Public Property Method() As System.Guid
    Public Property Amount() As Decimal
    Public Property Invoice() As GeneralLedger
    Public Property PayMethodName() As PayMethod
    Public Property GLRecord() As GeneralLedger
    Public Property CashOut() As Decimal

    ''' <summary>
    ''' These IDs are plain Integers, so an unset one reads as 0 rather than Nothing.
    ''' </summary>
    Public Property ClientEntryTypeID As Integer
    Public Property LocationID As Integer
    Public Property PractitionerID As Integer

    ''' <summary>
    ''' Starts as Nothing until a different value is assigned.
    ''' </summary>
    Private _mID As String
    Public Property MID() As String
        Get
            Return _mID
        End Get
        Set(ByVal value As String)
            ' In VB, Nothing = "" is True, so assigning "" while the value is Nothing leaves it
            ' Nothing. The same applies to TID.
            If _mID = value Then Exit Property
            ' Reached only when the new value differs, so assigning "ABC" twice stores it once.
            _mID = value
        End Set
    End Property

    Private _tID As String
    Public Property TID() As String
        Get
            Return _tID
        End Get
        Set(ByVal value As String)
            ' The reverse case also holds: if the value is "" and Nothing is assigned, the guard
            ' exits and "" is kept.
            If _tID = value Then Exit Property
            _tID = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by every PaymentDetails, so all callers of Fields get one root helper with no parent
    ''' path.
    ''' </summary>
    Private Shared _Fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Built on the first read only, and every later read returns that same instance.
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Each constant must match its property name exactly, because criteria are built from these
    ''' strings. GetNestedName adds the parent path when nested: Fields.Amount gives "Amount", and
    ''' under a parent path "Payment" it gives "Payment.Amount".
    ''' </summary>
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Const ProcessedByFieldName As String = "ProcessedBy"
        Public Const TransactionTypeFieldName As String = "TransactionType"
        Public Const MethodFieldName As String = "Method"
        Public Const AmountFieldName As String = "Amount"
        Public Const InvoiceFieldName As String = "Invoice"
        Public Const PayMethodNameFieldName As String = "PayMethodName"
        Public Const GLRecordFieldName As String = "GLRecord"
        Public Const CashOutFieldName As String = "CashOut"

        Public Const ClientEntryTypeIDFieldName As String = "ClientEntryTypeID"
        Public Const LocationIDFieldName As String = "LocationID"
        Public Const PractitionerIDFieldName As String = "PractitionerID"
        Public Const MIDFieldName As String = "MID"
        Public Const TIDFieldName As String = "TID"

        ''' <summary>
        ''' The root form, used by Fields, whose members produce bare property names.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The given name becomes the parent path, so this form serves when another class's field
        ''' helper reaches PaymentDetails through a reference property.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ProcessedBy() As OperandProperty
            Get
                ' Each read builds a new OperandProperty from the constant, so renaming a property
                ' means changing its constant as well.
                Return New OperandProperty(GetNestedName(ProcessedByFieldName))
            End Get
        End Property
        Public ReadOnly Property TransactionType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(TransactionTypeFieldName))
            End Get
        End Property
        Public ReadOnly Property Method() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MethodFieldName))
            End Get
        End Property
        Public ReadOnly Property Amount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AmountFieldName))
            End Get
        End Property
        ''' <summary>
        ''' Invoice and GLRecord return GeneralLedger's field helper, so criteria can reach ledger
        ''' members through them, e.g. "Invoice.&lt;member&gt;".
        ''' </summary>
        Public ReadOnly Property Invoice() As GeneralLedger.FieldsClass
            Get
                Return New GeneralLedger.FieldsClass(GetNestedName(InvoiceFieldName))
            End Get
        End Property
        Public ReadOnly Property PayMethodName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PayMethodNameFieldName))
            End Get
        End Property
        Public ReadOnly Property GLRecord() As GeneralLedger.FieldsClass
            Get
                ' Although GLRecord has the same type as Invoice, its path is "GLRecord", so
                ' criteria built through each helper point at different references on the same
                ' object.
                Return New GeneralLedger.FieldsClass(GetNestedName(GLRecordFieldName))
            End Get
        End Property
        Public ReadOnly Property CashOut() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CashOutFieldName))
            End Get
        End Property
        ''' <summary>
        ''' This operand and the LocationID and PractitionerID operands below compare plain
        ''' integers, so filtering for an unset ID means comparing with 0.
        ''' </summary>
        Public ReadOnly Property ClientEntryTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ClientEntryTypeIDFieldName))
            End Get
        End Property
        Public ReadOnly Property LocationID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationIDFieldName))
            End Get
        End Property
        Public ReadOnly Property PractitionerID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PractitionerIDFieldName))
            End Get
        End Property
        ''' <summary>
        ''' MID and TID are strings that may be Nothing, and criteria built here see whichever of
        ''' Nothing or "" the setter kept.
        ''' </summary>
        Public ReadOnly Property MID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MIDFieldName))
            End Get
        End Property
        ''' <summary>
        ''' The last helper. A new property needs its own constant and operand property here,
        ''' following the same pattern.
        ''' </summary>
        Public ReadOnly Property TID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(TIDFieldName))
            End Get
        End Property
    End Class

End Class
