' Defines two DevExpress XPO persistent classes, LocationType and MBS, each mapped to a table
' whose columns follow the properties and their Size attributes. Every property setter routes
' through SetPropertyValue, so XPO sees each assignment as a change to the named property and
' saves it when the owning session commits. Each class also exposes a shared Fields object whose
' nested FieldsClass turns property names into OperandProperty criteria operands. Queries can then
' be written against those operands instead of raw strings, and nested instances prefix a
' reference path so the same fields can be reached through another object.
Imports DevExpress.Xpo

''' <summary>
''' Persistent lookup record keyed by a one-character code with a description of up to 50
''' characters; the base class MPBaseObject is outside this file, so any behaviour it adds on top of
''' XPO is not visible here.
''' </summary>
Public Class LocationType
    Inherits MPBaseObject

    ''' <summary>
    ''' Backing store for the key; read directly by the getter and only written through
    ''' SetPropertyValue so XPO records the change.
    ''' </summary>
    Private _locationTypeCode As String
    <Key, Size(1)> _
    Public Property LocationTypeCode() As String
        Get
            Return _locationTypeCode
        End Get
        Set(ByVal value As String)
            ' The string passed must match the property name exactly, because XPO uses it to raise
            ' change notifications and to find the mapped member; a mismatch would report the
            ' change under the wrong name.
            SetPropertyValue("LocationTypeCode", _locationTypeCode, value)
        End Set
    End Property

    Private _locationTypeDescription As String
    ''' <summary>
    ''' Limits the description column to 50 characters; without a Size attribute XPO would use its
    ''' default string length instead.
    ''' </summary>
    <Size(50)> _
    Public Property LocationTypeDescription() As String
        Get
            Return _locationTypeDescription
        End Get
        Set(ByVal value As String)
            ' Same pattern as the key setter: SetPropertyValue compares the old and new value,
            ' stores the new one in the field passed ByRef, and marks the object as modified.
            SetPropertyValue("LocationTypeDescription", _locationTypeDescription, value)
        End Set
    End Property

    ''' <summary>
    ''' Private, so code outside this class cannot create a LocationType without a session and every
    ''' instance created elsewhere belongs to a session that can save it.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Normal way to create a new record: the object is bound to the given session and is saved
    ''' when that session commits.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Lets derived classes pass explicit XPO class metadata to the base constructor instead of the
    ''' metadata XPO would look up for this type.
    ''' </summary>
    Protected Sub New(ByVal session As DevExpress.Xpo.Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub

    ''' <summary>
    ''' Cache for the shared criteria helper; starts as Nothing and is filled on the first read of
    ''' Fields.
    ''' </summary>
    Private Shared _Fields As FieldsClass = Nothing
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' Lazy creation: the first call builds a FieldsClass with no path prefix, and later
            ' calls return that same instance, so Fields.LocationTypeCode yields the bare operand
            ' "LocationTypeCode".
            If IsNothing(_Fields) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


    ''' <summary>
    ''' Builds criteria operands for LocationType properties; each getter returns a fresh
    ''' OperandProperty, so operands can be combined into expressions without affecting one another.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        ''' <summary>
        ''' No prefix: names produced by GetNestedName are the plain field names, for filtering
        ''' LocationType objects directly.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Prefix form for reaching these fields through a reference: for example New
        ''' LocationType.FieldsClass("Location").LocationTypeCode gives the path
        ''' "Location.LocationTypeCode".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Constant kept identical to the property name used in the setter, so criteria built from
        ''' it refer to the same persistent member.
        ''' </summary>
        Public Const LocationTypeCodeFieldName As String = "LocationTypeCode"
        Public ReadOnly Property LocationTypeCode() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' GetNestedName joins the constructor's path with the field name, which is what
                ' makes the same getter work both directly and through a reference.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(LocationTypeCodeFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Field-name constant for the description, usable where a plain string name is required
        ''' instead of an operand.
        ''' </summary>
        Public Const LocationTypeDescriptionFieldName As String = "LocationTypeDescription"
        Public ReadOnly Property LocationTypeDescription() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Produces the description operand; comparisons on it in criteria are text
                ' comparisons, limited by the 50-character column.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(LocationTypeDescriptionFieldName))
            End Get
        End Property

    End Class

End Class

''' <summary>
''' Persistent record of 37 string properties keyed by ItemNum; inheriting XPLiteObject means XPO
''' adds no optimistic-locking column and no deferred-deletion column, so deleting an object removes
''' its row.
''' </summary>
Public Class MBS
    Inherits XPLiteObject

    ''' <summary>
    ''' Holds the primary key value; it is only changed through the setter so XPO can track it.
    ''' </summary>
    Private _itemNum As String
    ''' <summary>
    ''' Key(False) turns off key generation, so each new MBS must get a unique ItemNum of at most 5
    ''' characters from the caller before saving.
    ''' </summary>
    <Key(False), Size(5)> _
    Public Property ItemNum() As String
        Get
            Return _itemNum
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemNum", _itemNum, value)
        End Set
    End Property

    Private _subItemNum As String
    ''' <summary>
    ''' Three-character column; together with ItemNum it is just data, since only ItemNum is marked
    ''' as the key.
    ''' </summary>
    <Size(3)> _
    Public Property SubItemNum() As String
        Get
            Return _subItemNum
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SubItemNum", _subItemNum, value)
        End Set
    End Property

    Private _itemStartDate As String
    ''' <summary>
    ''' Date-like values here are stored as text up to 10 characters, so any comparison or ordering
    ''' in criteria on this column is a string comparison, not a date comparison.
    ''' </summary>
    <Size(10)> _
    Public Property ItemStartDate() As String
        Get
            Return _itemStartDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemStartDate", _itemStartDate, value)
        End Set
    End Property

    Private _itemEndDate As String
    ''' <summary>
    ''' Same 10-character text storage as ItemStartDate; criteria on the two are compared as
    ''' strings.
    ''' </summary>
    <Size(10)> _
    Public Property ItemEndDate() As String
        Get
            Return _itemEndDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemEndDate", _itemEndDate, value)
        End Set
    End Property

    Private _category As String
    ''' <summary>
    ''' Category, Group and SubGroup each take at most 3 characters.
    ''' </summary>
    <Size(3)> _
    Public Property Category() As String
        Get
            Return _category
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Category", _category, value)
        End Set
    End Property

    Private _group As String
    <Size(3)> _
    Public Property [Group]() As String
        Get
            Return _group
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Group", _group, value)
        End Set
    End Property

    Private _subGroup As String
    <Size(3)> _
    Public Property SubGroup() As String
        Get
            Return _subGroup
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SubGroup", _subGroup, value)
        End Set
    End Property

    Private _subHeading As String
    ''' <summary>
    ''' SizeAttribute.Unlimited maps to a column without a fixed length, so SubHeading can hold text
    ''' of any length.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property SubHeading() As String
        Get
            Return _subHeading
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SubHeading", _subHeading, value)
        End Set
    End Property

    Private _itemType As String
    ''' <summary>
    ''' The one-character properties from ItemType through EMSNChange each hold a single character.
    ''' </summary>
    <Size(1)> _
    Public Property ItemType() As String
        Get
            Return _itemType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemType", _itemType, value)
        End Set
    End Property

    Private _feeType As String
    <Size(1)> _
    Public Property FeeType() As String
        Get
            Return _feeType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FeeType", _feeType, value)
        End Set
    End Property

    Private _providerType As String
    <Size(3)> _
    Public Property ProviderType() As String
        Get
            Return _providerType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ProviderType", _providerType, value)
        End Set
    End Property

    Private _newItem As String
    <Size(1)> _
    Public Property NewItem() As String
        Get
            Return _newItem
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NewItem", _newItem, value)
        End Set
    End Property

    Private _itemChange As String
    <Size(1)> _
    Public Property ItemChange() As String
        Get
            Return _itemChange
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ItemChange", _itemChange, value)
        End Set
    End Property

    Private _anaesChange As String
    ''' <summary>
    ''' One-character text like the other change properties; SetPropertyValue still marks the object
    ''' modified for each new value.
    ''' </summary>
    <Size(1)> _
    Public Property AnaesChange() As String
        Get
            Return _anaesChange
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AnaesChange", _anaesChange, value)
        End Set
    End Property

    Private _descriptorChange As String
    <Size(1)> _
    Public Property DescriptorChange() As String
        Get
            Return _descriptorChange
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DescriptorChange", _descriptorChange, value)
        End Set
    End Property

    Private _feeChange As String
    <Size(1)> _
    Public Property FeeChange() As String
        Get
            Return _feeChange
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FeeChange", _feeChange, value)
        End Set
    End Property

    Private _eMSNChange As String
    <Size(1)> _
    Public Property EMSNChange() As String
        Get
            Return _eMSNChange
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNChange", _eMSNChange, value)
        End Set
    End Property

    Private _eMSNCap As String
    ''' <summary>
    ''' Unlimited length, unlike the 8-character amount columns further down.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property EMSNCap() As String
        Get
            Return _eMSNCap
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNCap", _eMSNCap, value)
        End Set
    End Property

    Private _benefitType As String
    <Size(SizeAttribute.Unlimited)> _
    Public Property BenefitType() As String
        Get
            Return _benefitType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BenefitType", _benefitType, value)
        End Set
    End Property

    Private _benefitStartDate As String
    <Size(10)> _
    Public Property BenefitStartDate() As String
        Get
            Return _benefitStartDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BenefitStartDate", _benefitStartDate, value)
        End Set
    End Property

    Private _feeStartDate As String
    <Size(10)> _
    Public Property FeeStartDate() As String
        Get
            Return _feeStartDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FeeStartDate", _feeStartDate, value)
        End Set
    End Property

    Private _scheduleFee As String
    ''' <summary>
    ''' Amount-like values are kept as text up to 8 characters; for example "12345.67" is exactly 8
    ''' characters, so a value with one more digit would not fit the column.
    ''' </summary>
    <Size(8)> _
    Public Property ScheduleFee() As String
        Get
            Return _scheduleFee
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ScheduleFee", _scheduleFee, value)
        End Set
    End Property

    Private _benefit100 As String
    ''' <summary>
    ''' Same 8-character text limit as ScheduleFee; no numeric parsing happens in this class.
    ''' </summary>
    <Size(8)> _
    Public Property Benefit100() As String
        Get
            Return _benefit100
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Benefit100", _benefit100, value)
        End Set
    End Property

    Private _basicUnits As String
    ''' <summary>
    ''' Unlimited text column, so no length limit applies here.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property BasicUnits() As String
        Get
            Return _basicUnits
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BasicUnits", _basicUnits, value)
        End Set
    End Property

    Private _eMSNStartDate As String
    ''' <summary>
    ''' The EMSN start, end and change dates use the same 10-character text storage as the item
    ''' dates.
    ''' </summary>
    <Size(10)> _
    Public Property EMSNStartDate() As String
        Get
            Return _eMSNStartDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNStartDate", _eMSNStartDate, value)
        End Set
    End Property

    Private _eMSNEndDate As String
    <Size(10)> _
    Public Property EMSNEndDate() As String
        Get
            Return _eMSNEndDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNEndDate", _eMSNEndDate, value)
        End Set
    End Property

    Private _eMSNCapAmount As String
    ''' <summary>
    ''' 8-character text like the other amount columns.
    ''' </summary>
    <Size(8)> _
    Public Property EMSNCapAmount() As String
        Get
            Return _eMSNCapAmount
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNCapAmount", _eMSNCapAmount, value)
        End Set
    End Property

    Private _eMSNChangeDate As String
    <Size(10)> _
    Public Property EMSNChangeDate() As String
        Get
            Return _eMSNChangeDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNChangeDate", _eMSNChangeDate, value)
        End Set
    End Property

    Private _descriptionStartDate As String
    <Size(10)> _
    Public Property DescriptionStartDate() As String
        Get
            Return _descriptionStartDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DescriptionStartDate", _descriptionStartDate, value)
        End Set
    End Property

    Private _description As String
    <Size(SizeAttribute.Unlimited)> _
    Public Property [Description]() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property

    Private _qFEStartDate As String
    <Size(10)> _
    Public Property QFEStartDate() As String
        Get
            Return _qFEStartDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("QFEStartDate", _qFEStartDate, value)
        End Set
    End Property

    Private _qFEEndDate As String
    <Size(10)> _
    Public Property QFEEndDate() As String
        Get
            Return _qFEEndDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("QFEEndDate", _qFEEndDate, value)
        End Set
    End Property

    Private _derivedFeeStartDate As String
    <Size(10)> _
    Public Property DerivedFeeStartDate() As String
        Get
            Return _derivedFeeStartDate
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DerivedFeeStartDate", _derivedFeeStartDate, value)
        End Set
    End Property

    Private _derivedFee As String
    ''' <summary>
    ''' Unlimited text, whereas DerivedFeeStartDate above it is limited to 10 characters.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property DerivedFee() As String
        Get
            Return _derivedFee
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DerivedFee", _derivedFee, value)
        End Set
    End Property

    Private _benefit75 As String
    ''' <summary>
    ''' Benefit75, Benefit85 and Anaes share the 8-character text limit used by Benefit100.
    ''' </summary>
    <Size(8)> _
    Public Property Benefit75() As String
        Get
            Return _benefit75
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Benefit75", _benefit75, value)
        End Set
    End Property

    Private _benefit85 As String
    <Size(8)> _
    Public Property Benefit85() As String
        Get
            Return _benefit85
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Benefit85", _benefit85, value)
        End Set
    End Property

    Private _anaes As String
    <Size(8)> _
    Public Property Anaes() As String
        Get
            Return _anaes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Anaes", _anaes, value)
        End Set
    End Property

    Private _eMSNDescription As String
    ''' <summary>
    ''' Unlimited text column for the EMSN description.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property EMSNDescription() As String
        Get
            Return _eMSNDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNDescription", _eMSNDescription, value)
        End Set
    End Property

    Private _eMSNFixedCapAmount As String
    ''' <summary>
    ''' The three EMSN cap properties that follow are each 8-character text, like the other amount
    ''' columns.
    ''' </summary>
    <Size(8)> _
    Public Property EMSNFixedCapAmount() As String
        Get
            Return _eMSNFixedCapAmount
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNFixedCapAmount", _eMSNFixedCapAmount, value)
        End Set
    End Property

    Private _eMSNMaximumCap As String
    <Size(8)> _
    Public Property EMSNMaximumCap() As String
        Get
            Return _eMSNMaximumCap
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNMaximumCap", _eMSNMaximumCap, value)
        End Set
    End Property

    Private _eMSNPercentageCap As String
    <Size(8)> _
    Public Property EMSNPercentageCap() As String
        Get
            Return _eMSNPercentageCap
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EMSNPercentageCap", _eMSNPercentageCap, value)
        End Set
    End Property

    ''' <summary>
    ''' Protected rather than private, so only derived classes can use the sessionless constructor;
    ''' other code must pass a session.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Creates a new record in the given session; it is written when that session commits.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Lets derived classes pass explicit XPO class metadata to the base constructor.
    ''' </summary>
    Protected Sub New(ByVal session As DevExpress.Xpo.Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
        MyBase.New(session, classInfo)
    End Sub
    ''' <summary>
    ''' Shared cache for the criteria helper, built on first access and reused afterwards.
    ''' </summary>
    Private Shared _Fields As FieldsClass = Nothing
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            ' The first read creates an unprefixed FieldsClass, so MBS.Fields.ItemNum = "00023"
            ' builds a criterion on the bare column ItemNum.
            If IsNothing(_Fields) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


    ''' <summary>
    ''' Criteria operand builder mirroring every MBS property; each constant equals its property
    ''' name, so renaming a property requires changing both the setter string and the matching
    ''' constant.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        ''' <summary>
        ''' Unprefixed form, used by the shared Fields property.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Prefixed form: New MBS.FieldsClass("Item").Category yields the path "Item.Category".
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public Const ItemNumFieldName As String = "ItemNum"
        Public ReadOnly Property ItemNum() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Each access creates a new OperandProperty whose name comes from GetNestedName.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ItemNumFieldName))
            End Get
        End Property
        Public Const SubItemNumFieldName As String = "SubItemNum"
        Public ReadOnly Property SubItemNum() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(SubItemNumFieldName))
            End Get
        End Property
        Public Const ItemStartDateFieldName As String = "ItemStartDate"
        Public ReadOnly Property ItemStartDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ItemStartDateFieldName))
            End Get
        End Property
        Public Const ItemEndDateFieldName As String = "ItemEndDate"
        Public ReadOnly Property ItemEndDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ItemEndDateFieldName))
            End Get
        End Property
        Public Const CategoryFieldName As String = "Category"
        Public ReadOnly Property Category() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(CategoryFieldName))
            End Get
        End Property
        Public Const GroupFieldName As String = "Group"
        ''' <summary>
        ''' Bracketed for the same reason as the Group property; the operand name is still "Group".
        ''' </summary>
        Public ReadOnly Property [Group]() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(GroupFieldName))
            End Get
        End Property
        Public Const SubGroupFieldName As String = "SubGroup"
        Public ReadOnly Property SubGroup() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(SubGroupFieldName))
            End Get
        End Property
        Public Const SubHeadingFieldName As String = "SubHeading"
        Public ReadOnly Property SubHeading() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(SubHeadingFieldName))
            End Get
        End Property
        Public Const ItemTypeFieldName As String = "ItemType"
        Public ReadOnly Property ItemType() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ItemTypeFieldName))
            End Get
        End Property
        Public Const FeeTypeFieldName As String = "FeeType"
        Public ReadOnly Property FeeType() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(FeeTypeFieldName))
            End Get
        End Property
        Public Const ProviderTypeFieldName As String = "ProviderType"
        Public ReadOnly Property ProviderType() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ProviderTypeFieldName))
            End Get
        End Property
        Public Const NewItemFieldName As String = "NewItem"
        Public ReadOnly Property NewItem() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(NewItemFieldName))
            End Get
        End Property
        Public Const ItemChangeFieldName As String = "ItemChange"
        Public ReadOnly Property ItemChange() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ItemChangeFieldName))
            End Get
        End Property
        Public Const AnaesChangeFieldName As String = "AnaesChange"
        Public ReadOnly Property AnaesChange() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(AnaesChangeFieldName))
            End Get
        End Property
        Public Const DescriptorChangeFieldName As String = "DescriptorChange"
        Public ReadOnly Property DescriptorChange() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(DescriptorChangeFieldName))
            End Get
        End Property
        Public Const FeeChangeFieldName As String = "FeeChange"
        Public ReadOnly Property FeeChange() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(FeeChangeFieldName))
            End Get
        End Property
        Public Const EMSNChangeFieldName As String = "EMSNChange"
        Public ReadOnly Property EMSNChange() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNChangeFieldName))
            End Get
        End Property
        Public Const EMSNCapFieldName As String = "EMSNCap"
        ''' <summary>
        ''' Operands on unlimited-length columns such as EMSNCap compare text of any length.
        ''' </summary>
        Public ReadOnly Property EMSNCap() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNCapFieldName))
            End Get
        End Property
        Public Const BenefitTypeFieldName As String = "BenefitType"
        Public ReadOnly Property BenefitType() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(BenefitTypeFieldName))
            End Get
        End Property
        Public Const BenefitStartDateFieldName As String = "BenefitStartDate"
        Public ReadOnly Property BenefitStartDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(BenefitStartDateFieldName))
            End Get
        End Property
        Public Const FeeStartDateFieldName As String = "FeeStartDate"
        Public ReadOnly Property FeeStartDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(FeeStartDateFieldName))
            End Get
        End Property
        Public Const ScheduleFeeFieldName As String = "ScheduleFee"
        ''' <summary>
        ''' Criteria using this operand compare the stored text, so "9.00" sorts after "10.00" as a
        ''' string.
        ''' </summary>
        Public ReadOnly Property ScheduleFee() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(ScheduleFeeFieldName))
            End Get
        End Property
        Public Const Benefit100FieldName As String = "Benefit100"
        Public ReadOnly Property Benefit100() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(Benefit100FieldName))
            End Get
        End Property
        Public Const BasicUnitsFieldName As String = "BasicUnits"
        Public ReadOnly Property BasicUnits() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(BasicUnitsFieldName))
            End Get
        End Property
        Public Const EMSNStartDateFieldName As String = "EMSNStartDate"
        Public ReadOnly Property EMSNStartDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNStartDateFieldName))
            End Get
        End Property
        Public Const EMSNEndDateFieldName As String = "EMSNEndDate"
        Public ReadOnly Property EMSNEndDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNEndDateFieldName))
            End Get
        End Property
        Public Const EMSNCapAmountFieldName As String = "EMSNCapAmount"
        Public ReadOnly Property EMSNCapAmount() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNCapAmountFieldName))
            End Get
        End Property
        Public Const EMSNChangeDateFieldName As String = "EMSNChangeDate"
        Public ReadOnly Property EMSNChangeDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNChangeDateFieldName))
            End Get
        End Property
        Public Const DescriptionStartDateFieldName As String = "DescriptionStartDate"
        Public ReadOnly Property DescriptionStartDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(DescriptionStartDateFieldName))
            End Get
        End Property
        Public Const DescriptionFieldName As String = "Description"
        ''' <summary>
        ''' Escaped identifier; the operand refers to the Description member.
        ''' </summary>
        Public ReadOnly Property [Description]() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(DescriptionFieldName))
            End Get
        End Property
        Public Const QFEStartDateFieldName As String = "QFEStartDate"
        Public ReadOnly Property QFEStartDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(QFEStartDateFieldName))
            End Get
        End Property
        Public Const QFEEndDateFieldName As String = "QFEEndDate"
        Public ReadOnly Property QFEEndDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(QFEEndDateFieldName))
            End Get
        End Property
        Public Const DerivedFeeStartDateFieldName As String = "DerivedFeeStartDate"
        Public ReadOnly Property DerivedFeeStartDate() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(DerivedFeeStartDateFieldName))
            End Get
        End Property
        Public Const DerivedFeeFieldName As String = "DerivedFee"
        Public ReadOnly Property DerivedFee() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(DerivedFeeFieldName))
            End Get
        End Property
        Public Const Benefit75FieldName As String = "Benefit75"
        Public ReadOnly Property Benefit75() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(Benefit75FieldName))
            End Get
        End Property
        Public Const Benefit85FieldName As String = "Benefit85"
        Public ReadOnly Property Benefit85() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(Benefit85FieldName))
            End Get
        End Property
        Public Const AnaesFieldName As String = "Anaes"
        Public ReadOnly Property Anaes() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(AnaesFieldName))
            End Get
        End Property
        Public Const EMSNDescriptionFieldName As String = "EMSNDescription"
        Public ReadOnly Property EMSNDescription() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNDescriptionFieldName))
            End Get
        End Property
        Public Const EMSNFixedCapAmountFieldName As String = "EMSNFixedCapAmount"
        Public ReadOnly Property EMSNFixedCapAmount() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNFixedCapAmountFieldName))
            End Get
        End Property
        Public Const EMSNMaximumCapFieldName As String = "EMSNMaximumCap"
        Public ReadOnly Property EMSNMaximumCap() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNMaximumCapFieldName))
            End Get
        End Property
        Public Const EMSNPercentageCapFieldName As String = "EMSNPercentageCap"
        ''' <summary>
        ''' Last operand, matching the final persistent property; any new MBS property needs its own
        ''' constant and getter here to be usable in criteria.
        ''' </summary>
        Public ReadOnly Property EMSNPercentageCap() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EMSNPercentageCapFieldName))
            End Get
        End Property
    End Class
End Class
