' Represents one invoice line linked to a general ledger entry. It stores per-unit sell price,
' discount and GST amount, a quantity, and line-level rebate and loyalty amounts. Read-only
' non-persistent properties derive totals from these on each read: ItemNettPrice combines the
' per-unit values, ItemTotal scales that by quantity, and InvoiceItemGapTotal subtracts rebate and
' loyalty from the result. Each new line gets its GUID key when constructed. It points at an
' appointment through a plain reference and owns an aggregated collection of claim history
' records.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Declares two separate single-column indexes, one on ItemGUID and one on the Appointment
''' reference, whose column is InvoiceItemAppointmentGUID. Lookups of lines by item or by
''' appointment can use them.
''' </summary>
<Indices("ItemGUID", "Appointment")>
Public Class InvoicesItems : Inherits MPBaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' Runs only when a new line is created, not when one is loaded, so stored lines keep their
    ''' key.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        InvoiceItemGUID = Guid.NewGuid
    End Sub
    Private fInvoiceItemGUID As Guid
    ''' <summary>
    ''' Not generated by XPO. The value set in AfterConstruction is the one saved, so code that
    ''' copies a line must give the copy its own GUID rather than reuse the source's.
    ''' </summary>
    <Key(False)>
    Public Property InvoiceItemGUID() As Guid
        Get
            Return fInvoiceItemGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("InvoiceItemGUID", fInvoiceItemGUID, value)
        End Set
    End Property
    Private fInvoiceItemMYOBRowID As Integer
    Public Property InvoiceItemMYOBRowID() As Integer
        Get
            Return fInvoiceItemMYOBRowID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("InvoiceItemMYOBRowID", fInvoiceItemMYOBRowID, value)
        End Set
    End Property
    Private fInvoiceItemSellPrice As Decimal
    Public Property InvoiceItemSellPrice() As Decimal
        Get
            Return fInvoiceItemSellPrice
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("InvoiceItemSellPrice", fInvoiceItemSellPrice, value)
        End Set
    End Property
    Private fItemDiscount As Decimal
    ''' <summary>
    ''' Used as a money amount per unit, not a percentage: ItemNettPrice and
    ''' ItemSellPriceLessDiscount subtract it directly from InvoiceItemSellPrice.
    ''' </summary>
    Public Property ItemDiscount() As Decimal
        Get
            Return fItemDiscount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("ItemDiscount", fItemDiscount, value)
        End Set
    End Property
    Private fItemGSTAmount As Decimal
    Public Property ItemGSTAmount() As Decimal
        Get
            Return fItemGSTAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("ItemGSTAmount", fItemGSTAmount, value)
        End Set
    End Property
    Private fItemQuantity As Decimal
    ''' <summary>
    ''' Multiplies every per-unit figure into a line total. With a quantity of zero, ItemTotal and
    ''' the sell price, discount and GST totals are all zero, and InvoiceItemGapTotal then equals
    ''' minus the sum of the rebate and loyalty amounts.
    ''' </summary>
    Public Property ItemQuantity() As Decimal
        Get
            Return fItemQuantity
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("ItemQuantity", fItemQuantity, value)
        End Set
    End Property
    Private fInvoiceItemCode As String
    ''' <summary>
    ''' Size(50) caps the stored column at 50 characters. String properties here that have no Size
    ''' attribute get XPO's default length.
    ''' </summary>
    <Size(50)>
    Public Property InvoiceItemCode() As String
        Get
            Return fInvoiceItemCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvoiceItemCode", fInvoiceItemCode, value)
        End Set
    End Property
    Private fInvoiceItemDescription As String
    <Size(250)>
    Public Property InvoiceItemDescription() As String
        Get
            Return fInvoiceItemDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("InvoiceItemDescription", fInvoiceItemDescription, value)
        End Set
    End Property
    Private fAppointment As Appointments
    ''' <summary>
    ''' Stored in column InvoiceItemAppointmentGUID with no Association attribute, so XPO keeps only
    ''' a foreign key here and links the reference to no collection on Appointments.
    ''' </summary>
    <Persistent("InvoiceItemAppointmentGUID")>
    Public Property Appointment() As Appointments
        Get
            Return fAppointment
        End Get
        Set(ByVal value As Appointments)
            SetPropertyValue("Appointment", fAppointment, value)
        End Set
    End Property
    Private fGeneralLedger As GeneralLedger
    ''' <summary>
    ''' The property is named GeneralLedger but stored in column GLGUID. It joins the
    ''' GeneralLedger-InvoicesItems association, so XPO pairs it with the GeneralLedger member that
    ''' carries the same association name.
    ''' </summary>
    <Persistent("GLGUID")>
    <Association("GeneralLedger-InvoicesItems")>
    Public Property GeneralLedger() As GeneralLedger
        Get
            Return fGeneralLedger
        End Get
        Set(ByVal value As GeneralLedger)
            SetPropertyValue("GeneralLedger", fGeneralLedger, value)
        End Set
    End Property
    Private fItemGUID As Guid
    Public Property ItemGUID() As Guid
        Get
            Return fItemGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ItemGUID", fItemGUID, value)
        End Set
    End Property
    Private fInvoiceItemReferencedClientGUID As Guid
    Public Property InvoiceItemReferencedClientGUID() As Guid
        Get
            Return fInvoiceItemReferencedClientGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("InvoiceItemReferencedClientGUID", fInvoiceItemReferencedClientGUID, value)
        End Set
    End Property


    Private _itemOrder As Integer
    ''' <summary>
    ''' Stored as a plain integer. Nothing in this class sorts lines by it or keeps it unique among
    ''' a ledger entry's lines.
    ''' </summary>
    Public Property ItemOrder() As Integer
        Get
            Return _itemOrder
        End Get
        Set(value As Integer)
            SetPropertyValue("ItemOrder", _itemOrder, value)
        End Set
    End Property


    Private _invoiceItemBodyPart As String
    Public Property InvoiceItemBodyPart() As String
        Get
            Return _invoiceItemBodyPart
        End Get
        Set(value As String)
            SetPropertyValue("InvoiceItemBodyPart", _invoiceItemBodyPart, value)
        End Set
    End Property


    '		[RURS02] - response code
    Private _invoiceItemResponseCode As String
    Public Property InvoiceItemResponseCode() As String
        Get
            Return _invoiceItemResponseCode
        End Get
        Set(value As String)
            SetPropertyValue("InvoiceItemResponseCode", _invoiceItemResponseCode, value)
        End Set
    End Property


    Private _invoiceItemRebateAmount As Decimal
    ''' <summary>
    ''' Rebate and loyalty are line-level amounts, not per-unit ones: InvoiceItemGapTotal subtracts
    ''' them once from the quantity-scaled ItemTotal.
    ''' </summary>
    Public Property InvoiceItemRebateAmount() As Decimal
        Get
            Return _invoiceItemRebateAmount
        End Get
        Set(value As Decimal)
            SetPropertyValue("InvoiceItemRebateAmount", _invoiceItemRebateAmount, value)
        End Set
    End Property

    ' Loyalty Amount
    '    '   '[RURS04] - response amount
    Private _invoiceItemLoyaltyAmount As Decimal
    Public Property InvoiceItemLoyaltyAmount() As Decimal
        Get
            Return _invoiceItemLoyaltyAmount
        End Get
        Set(value As Decimal)
            SetPropertyValue("InvoiceItemLoyaltyAmount", _invoiceItemLoyaltyAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Aggregated makes the claim history records part of this line, so XPO deletes them together
    ''' with it. GetCollection builds the collection on first access, matched through the
    ''' InvoicesItems-MedicareClaimHistory association.
    ''' </summary>
    <Association("InvoicesItems-MedicareClaimHistory", GetType(MedicareClaimHistory)), Aggregated()>
    Public ReadOnly Property MedicareClaimHistory() As XPCollection(Of MedicareClaimHistory)
        Get
            Return GetCollection(Of MedicareClaimHistory)("MedicareClaimHistory")
        End Get
    End Property


    ''' <summary>
    ''' Not stored and computed on every read. With sell price 100, discount 10, GST 9 and quantity
    ''' 2, ItemNettPrice is 99 and this returns 198. That equals the sell price total minus the
    ''' discount total plus the GST total (200 - 20 + 18).
    ''' </summary>
    <DevExpress.Xpo.NonPersistent>
    Public ReadOnly Property ItemTotal As Decimal
        Get
            Return ItemNettPrice * ItemQuantity
        End Get
    End Property


    '    MYOB.txt
    '		INVOICE LINE.sell price
    '		INVOICE LINE.quantity
    ' Row Subtotal = INVOICE LINE.sell price * INVOICE LINE.quantity
    <DevExpress.Xpo.NonPersistent>
    Public ReadOnly Property InvoiceItemSellPriceTotal As Decimal
        Get
            ' The example figures give 100 * 2 = 200. Decimal multiplication throws
            ' OverflowException, rather than wrapping, if the product is out of range.
            Return InvoiceItemSellPrice * ItemQuantity

        End Get
    End Property

    '    '		INVOICE LINE.discount % * INVOICE LINE.quantity
    <DevExpress.Xpo.NonPersistent>
    Public ReadOnly Property InvoiceItemDiscountTotal As Decimal
        Get
            ' ItemDiscount is an amount here, so a discount of 10 per unit with quantity 2 gives
            ' 20.
            Return ItemDiscount * ItemQuantity

        End Get
    End Property
    '		INVOICE LINE.GST/GSTL AMT * INVOICE LINE.quantity
    <DevExpress.Xpo.NonPersistent>
    Public ReadOnly Property InvoiceItemGSTTotal As Decimal
        Get
            ' With GST of 9 per unit and quantity 2, this returns 18.
            Return ItemGSTAmount * ItemQuantity
        End Get
    End Property
    <DevExpress.Xpo.NonPersistent>
    Public ReadOnly Property ItemNettPrice As Decimal
        Get

            ' Per-unit price after the discount, with GST added back: 100 - 10 + 9 = 99. Nothing
            ' clamps it, so a discount larger than the sell price plus GST makes it negative.
            Return InvoiceItemSellPrice - ItemDiscount + ItemGSTAmount
        End Get
    End Property

    <DevExpress.Xpo.NonPersistent>
    Public ReadOnly Property ItemSellPriceLessDiscount As Decimal
        Get
            ' Same as ItemNettPrice without the GST, so the two always differ by ItemGSTAmount: 90
            ' against 99 in the example.
            Return InvoiceItemSellPrice - ItemDiscount
        End Get
    End Property

    <DevExpress.Xpo.NonPersistent>
    Public ReadOnly Property InvoiceItemGapTotal As Decimal
        Get
            ' The amount left after rebate and loyalty: with a rebate of 80 and loyalty of 20, 198
            ' - (80 + 20) = 98. It goes negative when those amounts exceed ItemTotal, since no
            ' lower bound is applied.
            Return ItemTotal - (InvoiceItemRebateAmount + InvoiceItemLoyaltyAmount)
        End Get
    End Property
    ''' <summary>
    ''' Created on first read and reused afterwards. Its operands carry no prefix, so they name this
    ''' class's own properties.
    ''' </summary>
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Shared _Fields As FieldsClass
    Public Class FieldsClass : Inherits MPBaseObject.FieldsClass
        Public Const InvoiceItemGUIDFieldName As String = "InvoiceItemGUID"
        Public Const InvoiceItemMYOBRowIDFieldName As String = "InvoiceItemMYOBRowID"
        Public Const InvoiceItemSellPriceFieldName As String = "InvoiceItemSellPrice"
        Public Const ItemDiscountFieldName As String = "ItemDiscount"
        Public Const ItemGSTAmountFieldName As String = "ItemGSTAmount"
        Public Const ItemQuantityFieldName As String = "ItemQuantity"
        Public Const InvoiceItemCodeFieldName As String = "InvoiceItemCode"
        Public Const InvoiceItemDescriptionFieldName As String = "InvoiceItemDescription"
        Public Const AppointmentFieldName As String = "Appointment"
        Public Const GeneralLedgerFieldName As String = "GeneralLedger"
        Public Const ItemGUIDFieldName As String = "ItemGUID"
        Public Const InvoiceItemReferencedClientGUIDFieldName As String = "InvoiceItemReferencedClientGUID"
        Public Const ItemOrderFieldName As String = "ItemOrder"
        Public Const MedicareClaimHistoryFieldName As String = "MedicareClaimHistory"
        ''' <summary>
        ''' This constant and the ones through ItemSellPriceLessDiscountFieldName, plus
        ''' InvoiceItemGapTotalFieldName, name non-persistent properties that have no database
        ''' column.
        ''' </summary>
        Public Const ItemTotalFieldName As String = "ItemTotal"
        Public Const InvoiceItemSellPriceTotalFieldName As String = "InvoiceItemSellPriceTotal"
        Public Const InvoiceItemDiscountTotalFieldName As String = "InvoiceItemDiscountTotal"
        Public Const InvoiceItemGSTTotalFieldName As String = "InvoiceItemGSTTotal"
        Public Const ItemNettPriceFieldName As String = "ItemNettPrice"
        Public Const ItemSellPriceLessDiscountFieldName As String = "ItemSellPriceLessDiscount"
        ''' <summary>
        ''' This constant and its InvoiceItemRebateTotal operand name the stored
        ''' InvoiceItemRebateAmount property, not a computed total. The loyalty constant below does
        ''' the same with InvoiceItemLoyaltyAmount.
        ''' </summary>
        Public Const InvoiceItemRebateTotalFieldName As String = "InvoiceItemRebateAmount"
        Public Const InvoiceItemLoyaltyTotalFieldName As String = "InvoiceItemLoyaltyAmount"
        Public Const InvoiceItemGapTotalFieldName As String = "InvoiceItemGapTotal"
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property InvoiceItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemMYOBRowID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemMYOBRowIDFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemSellPrice() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemSellPriceFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemDiscount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemDiscountFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemGSTAmount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemGSTAmountFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemQuantity() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemQuantityFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemCodeFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemDescriptionFieldName))
            End Get
        End Property
        ''' <summary>
        ''' Returns a fields object rooted at the Appointment path, so its members build operands of
        ''' the form Appointment.member. The GeneralLedger property below does the same through the
        ''' GeneralLedger reference.
        ''' </summary>
        Public ReadOnly Property Appointment() As Appointments.FieldsClass
            Get
                Return New Appointments.FieldsClass(GetNestedName(AppointmentFieldName))
            End Get
        End Property
        Public ReadOnly Property GeneralLedger() As GeneralLedger.FieldsClass
            Get
                Return New GeneralLedger.FieldsClass(GetNestedName(GeneralLedgerFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemReferencedClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemReferencedClientGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemOrder() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemOrderFieldName))
            End Get
        End Property
        Public ReadOnly Property MedicareClaimHistory() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MedicareClaimHistoryFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemTotal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemTotalFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemSellPriceTotal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemSellPriceTotalFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemDiscountTotal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemDiscountTotalFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemGSTTotal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemGSTTotalFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemNettPrice() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemNettPriceFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemSellPriceLessDiscount() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemSellPriceLessDiscountFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemRebateTotal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemRebateTotalFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemLoyaltyTotal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemLoyaltyTotalFieldName))
            End Get
        End Property
        Public ReadOnly Property InvoiceItemGapTotal() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(InvoiceItemGapTotalFieldName))
            End Get
        End Property
    End Class
End Class
