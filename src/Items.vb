' Defines the stored record for a saleable item: codes, short and long descriptions, sell price
' and GST flags, consultation settings, the MBS and DVA fee values, and identifiers for an
' account, a GST code, MYOBGUID and XeroGUID. Every property setter goes through XPO's
' SetPropertyValue, so XPO records each change before saving. AfterConstruction gives only newly
' created items a fresh key and their starting flags. A one-to-many association lists the
' appointments that point at an item. The nested FieldsClass, reached through the shared Fields
' property, turns property names into OperandProperty objects for building criteria.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


''' <summary>
''' XPO creates two separate single-column indexes here, one on AccountGUID and one on GSTCodeGUID,
''' because each string names its own index. A composite index would need both names in one string,
''' separated by a semicolon.
''' </summary>
<Indices("AccountGUID", "GSTCodeGUID")>
Public Class Items : Inherits MPBaseObject

    Private fItemGUID As Guid
    Private fItemCode As String
    Private fItemDescription As String
    Private fItemLongDescription As String
    Private _isPerHour As Boolean
    Private fItemSellPrice As Decimal
    Private fGSTApplicable As Boolean
    Private fIsConsultationType As Boolean
    Private fIsSaleable As Boolean
    Private fSellPriceIncludesGST As Boolean
    Private fConsultationTypeColour As Integer
    Private fDefaultConsultationDuration As Integer
    Private fAccountGUID As Guid
    Private fGroupConsultation As Boolean
    Private _gSTCodeGUID As Guid
    Private _serviceType As String
    Private _accountingItemCode As String
    Private _mBSScheduleFee As Decimal
    Private _mBSBenefit85 As Decimal
    Private _mBSBulkBill As Boolean
    Private _dVAFee As Decimal
    Private _myobGUID As Guid
    Private _xeroGUID As Guid
    ''' <summary>
    ''' Backing store for the shared Fields property. It is built on the first read and then reused
    ''' for every later read.
    ''' </summary>
    Private Shared _Fields As FieldsClass

#Region "Persistent Properties"


    ''' <summary>
    ''' Key(True) makes ItemGUID the primary key with auto-generation enabled. AfterConstruction
    ''' still assigns Guid.NewGuid, so a new item has its key from construction onward.
    ''' </summary>
    <Key(True)>
    Public Property ItemGUID As Guid
        Get
            Return fItemGUID
        End Get
        Set(value As Guid)
            ' SetPropertyValue stores the value and records the change for XPO under the given
            ' name. That string must match the property name exactly for the change to be tracked
            ' against this property.
            SetPropertyValue("ItemGUID", fItemGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(50) sets the stored column length to 50 characters. ItemDescription below has the same
    ''' limit.
    ''' </summary>
    <Size(50)>
    Public Property ItemCode As String
        Get
            Return fItemCode
        End Get
        Set(value As String)
            SetPropertyValue("ItemCode", fItemCode, value)
        End Set
    End Property

    <Size(50)>
    Public Property ItemDescription As String
        Get
            Return fItemDescription
        End Get
        Set(value As String)
            SetPropertyValue("ItemDescription", fItemDescription, value)
        End Set
    End Property

    ''' <summary>
    ''' SizeAttribute.Unlimited maps this to an unbounded text column, unlike the 50-character
    ''' ItemDescription.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)>
    Public Property ItemLongDescription As String
        Get
            Return fItemLongDescription
        End Get
        Set(value As String)
            SetPropertyValue("ItemLongDescription", fItemLongDescription, value)
        End Set
    End Property

    Public Property IsPerHour As Boolean
        Get
            Return _isPerHour
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsPerHour", _isPerHour, value)
        End Set
    End Property

    ''' <summary>
    ''' Whether this amount already contains GST is recorded separately in SellPriceIncludesGST.
    ''' This class performs no tax arithmetic, so callers read both values together.
    ''' </summary>
    Public Property ItemSellPrice As Decimal
        Get
            Return fItemSellPrice
        End Get
        Set(value As Decimal)
            SetPropertyValue("ItemSellPrice", fItemSellPrice, value)
        End Set
    End Property

    ''' <summary>
    ''' GSTApplicable, SellPriceIncludesGST and GSTCodeGUID are stored independently. Nothing here
    ''' keeps them consistent with each other, so a change to one does not adjust the others.
    ''' </summary>
    Public Property GSTApplicable As Boolean
        Get
            Return fGSTApplicable
        End Get
        Set(value As Boolean)
            SetPropertyValue("GSTApplicable", fGSTApplicable, value)
        End Set
    End Property

    ''' <summary>
    ''' New items start with this flag True, so an item counts as a consultation type unless a
    ''' caller clears it.
    ''' </summary>
    Public Property IsConsultationType As Boolean
        Get
            Return fIsConsultationType
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsConsultationType", fIsConsultationType, value)
        End Set
    End Property

    Public Property IsSaleable As Boolean
        Get
            Return fIsSaleable
        End Get
        Set(value As Boolean)
            SetPropertyValue("IsSaleable", fIsSaleable, value)
        End Set
    End Property

    Public Property SellPriceIncludesGST As Boolean
        Get
            Return fSellPriceIncludesGST
        End Get
        Set(value As Boolean)
            SetPropertyValue("SellPriceIncludesGST", fSellPriceIncludesGST, value)
        End Set
    End Property

    Public Property ConsultationTypeColour As Integer
        Get
            Return fConsultationTypeColour
        End Get
        Set(value As Integer)
                If value = 0 Then value = 0
                ' NameOf keeps the tracked name in step with the property if it is renamed, unlike
                ' the string literals used by most other setters in this class.
                SetPropertyValue(NameOf(ConsultationTypeColour), fConsultationTypeColour, value)
        End Set
    End Property

    Public Property DefaultConsultationDuration As Integer
        Get
            Return fDefaultConsultationDuration
        End Get
        Set(value As Integer)
                If value = 0 Then value = 0
                SetPropertyValue(NameOf(DefaultConsultationDuration), fDefaultConsultationDuration, value)
        End Set
    End Property

    ''' <summary>
    ''' This is stored as a plain Guid, not as an XPO object reference, so no related object is
    ''' loaded or checked when it is set. Queries on it are supported by the index declared on the
    ''' class.
    ''' </summary>
    Public Property AccountGUID As Guid
        Get
            Return fAccountGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("AccountGUID", fAccountGUID, value)
        End Set
    End Property

    Public Property GroupConsultation As Boolean
        Get
            Return fGroupConsultation
        End Get
        Set(value As Boolean)
            SetPropertyValue("GroupConsultation", fGroupConsultation, value)
        End Set
    End Property

    ''' <summary>
    ''' GSTCodeGUID is also a plain Guid with its own index. Guid.Empty is what a new item holds
    ''' until it is assigned.
    ''' </summary>
    Public Property GSTCodeGUID As Guid
        Get
            Return _gSTCodeGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("GSTCodeGUID", _gSTCodeGUID, value)
        End Set
    End Property

    Public Property ServiceType As String
        Get
            Return _serviceType
        End Get
        Set(value As String)
            SetPropertyValue("ServiceType", _serviceType, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(30) limits AccountingItemCode to 30 characters. That is shorter than the 50 allowed for
    ''' ItemCode, so the two codes cannot always hold the same text.
    ''' </summary>
    <Size(30)>
    Public Property AccountingItemCode As String
        Get
            Return _accountingItemCode
        End Get
        Set(value As String)
            SetPropertyValue("AccountingItemCode", _accountingItemCode, value)
        End Set
    End Property

    <Size(8)>
    Public Property MBSScheduleFee As Decimal
        Get
            Return _mBSScheduleFee
        End Get
        Set(value As Decimal)
            SetPropertyValue("MBSScheduleFee", _mBSScheduleFee, value)
        End Set
    End Property

    <Size(8)>
    Public Property MBSBenefit85 As Decimal
        Get
            Return _mBSBenefit85
        End Get
        Set(value As Decimal)
            SetPropertyValue("MBSBenefit85", _mBSBenefit85, value)
        End Set
    End Property

    Public Property MBSBulkBill As Boolean
        Get
            Return _mBSBulkBill
        End Get
        Set(value As Boolean)
            SetPropertyValue("MBSBulkBill", _mBSBulkBill, value)
        End Set
    End Property

    <Size(8)>
    Public Property DVAFee As Decimal
        Get
            Return _dVAFee
        End Get
        Set(value As Decimal)
            SetPropertyValue("DVAFee", _dVAFee, value)
        End Set
    End Property

    ''' <summary>
    ''' MYOBGUID and XeroGUID are stored as plain Guids and stay Guid.Empty on new items until they
    ''' are set.
    ''' </summary>
    Public Property MYOBGUID As Guid
        Get
            Return _myobGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("MYOBGUID", _myobGUID, value)
        End Set
    End Property

    Public Property XeroGUID As Guid
        Get
            Return _xeroGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("XeroGUID", _xeroGUID, value)
        End Set
    End Property

#End Region

#Region "Collections"

    ''' <summary>
    ''' The association name must match the name on the other end of the relation. GetCollection
    ''' then returns the appointments whose reference points at this item, read through this
    ''' object's session.
    ''' </summary>
    <Association("Appointments-Items")>
    Public ReadOnly Property Appointments() As XPCollection(Of Appointments)
        Get
            Return GetCollection(Of Appointments)(NameOf(Appointments))
        End Get
    End Property

#End Region

#Region "Non Persistent Properties"
#End Region

#Region "Constructor"
    ''' <summary>
    ''' XPO uses this constructor both for new objects and when loading stored ones.
    ''' AfterConstruction runs only for new objects, so loaded items keep their stored values.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Sub New()
        ' Binds the item to XPO's Session.DefaultSession rather than a session supplied by the
        ' caller.
        MyBase.New(Session.DefaultSession)
    End Sub
#End Region

#Region "Events"
    Public Overrides Sub AfterConstruction()
        ' The base setup runs first, so any defaults it applies happen before the values below are
        ' assigned.
        MyBase.AfterConstruction()
        ' Runs only for a new item. A new item is saleable and a consultation type, is not a group
        ' consultation, and has both GST flags and MBSBulkBill off. Other fields keep their type
        ' defaults, such as ItemSellPrice 0 and DefaultConsultationDuration 0.
        ItemGUID = Guid.NewGuid
        IsSaleable = True
        GroupConsultation = False
        IsConsultationType = True
        ConsultationTypeColour = -64
        SellPriceIncludesGST = False
        GSTApplicable = False
        MBSBulkBill = False
    End Sub

#End Region

#Region "Methods"
#End Region

#Region "Helpers"
#End Region

#Region "Static Functions"

    ''' <summary>
    ''' Overloads Shared hides the base class's Fields, so Items.Fields returns this class's
    ''' FieldsClass. That instance has no parent path, so its operands are bare property names.
    ''' </summary>
    Public Overloads Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Each member returns a new OperandProperty whose path comes from GetNestedName. With the
    ''' parameterless constructor the path is the bare name, so ItemCode gives "ItemCode". When the
    ''' class is constructed with a parent name such as "Item", the same member gives
    ''' "Item.ItemCode".
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        ''' <summary>
        ''' These constants must equal the property names exactly, because criteria are resolved by
        ''' property name rather than by column name.
        ''' </summary>
        Public Const ItemGUIDFieldName As String = "ItemGUID"
        Public Const ItemCodeFieldName As String = "ItemCode"
        Public Const ItemDescriptionFieldName As String = "ItemDescription"
        Public Const ItemLongDescriptionFieldName As String = "ItemLongDescription"
        Public Const IsPerHourFieldName As String = "IsPerHour"
        Public Const ItemSellPriceFieldName As String = "ItemSellPrice"
        Public Const GSTApplicableFieldName As String = "GSTApplicable"
        Public Const IsConsultationTypeFieldName As String = "IsConsultationType"
        Public Const IsSaleableFieldName As String = "IsSaleable"
        Public Const SellPriceIncludesGSTFieldName As String = "SellPriceIncludesGST"
        Public Const ConsultationTypeColourFieldName As String = "ConsultationTypeColour"
        Public Const DefaultConsultationDurationFieldName As String = "DefaultConsultationDuration"
        Public Const AccountGUIDFieldName As String = "AccountGUID"
        Public Const GroupConsultationFieldName As String = "GroupConsultation"
        Public Const GSTCodeGUIDFieldName As String = "GSTCodeGUID"
        Public Const ServiceTypeFieldName As String = "ServiceType"
        Public Const AccountingItemCodeFieldName As String = "AccountingItemCode"
        Public Const MBSScheduleFeeFieldName As String = "MBSScheduleFee"
        Public Const MBSBenefit85FieldName As String = "MBSBenefit85"
        Public Const MBSBulkBillFieldName As String = "MBSBulkBill"
        Public Const DVAFeeFieldName As String = "DVAFee"
        Public Const MYOBGUIDFieldName As String = "MYOBGUID"
        Public Const XeroGUIDFieldName As String = "XeroGUID"
        ''' <summary>
        ''' Names the collection property, so criteria can refer to the related appointments, for
        ''' example in aggregates over them.
        ''' </summary>
        Public Const AppointmentsFieldName As String = "Appointments"

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemCodeFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemDescriptionFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemLongDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemLongDescriptionFieldName))
            End Get
        End Property
        Public ReadOnly Property IsPerHour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IsPerHourFieldName))
            End Get
        End Property
        Public ReadOnly Property ItemSellPrice() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ItemSellPriceFieldName))
            End Get
        End Property
        Public ReadOnly Property GSTApplicable() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(GSTApplicableFieldName))
            End Get
        End Property
        Public ReadOnly Property IsConsultationType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IsConsultationTypeFieldName))
            End Get
        End Property
        Public ReadOnly Property IsSaleable() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IsSaleableFieldName))
            End Get
        End Property
        Public ReadOnly Property SellPriceIncludesGST() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SellPriceIncludesGSTFieldName))
            End Get
        End Property
        Public ReadOnly Property ConsultationTypeColour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ConsultationTypeColourFieldName))
            End Get
        End Property
        Public ReadOnly Property DefaultConsultationDuration() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DefaultConsultationDurationFieldName))
            End Get
        End Property
        Public ReadOnly Property AccountGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property GroupConsultation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(GroupConsultationFieldName))
            End Get
        End Property
        Public ReadOnly Property GSTCodeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(GSTCodeGUIDFieldName))
            End Get
        End Property
        Public ReadOnly Property ServiceType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ServiceTypeFieldName))
            End Get
        End Property
        Public ReadOnly Property AccountingItemCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AccountingItemCodeFieldName))
            End Get
        End Property
        Public ReadOnly Property MBSScheduleFee() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MBSScheduleFeeFieldName))
            End Get
        End Property
        Public ReadOnly Property MBSBenefit85() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MBSBenefit85FieldName))
            End Get
        End Property
        Public ReadOnly Property MBSBulkBill() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(MBSBulkBillFieldName))
            End Get
        End Property
        Public ReadOnly Property DVAFee() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(DVAFeeFieldName))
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
        Public ReadOnly Property Appointments() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AppointmentsFieldName))
            End Get
        End Property
    End Class

#End Region


End Class
