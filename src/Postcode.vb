' Maps a postcode record to XPO: a GUID key, the postcode text, a suburb and a reference to a
' StateRegion, plus collection ends for the Address and Referrers associations. AfterConstruction
' gives each new object its key once. StateText derives a display string from the referenced
' StateRegion on every read. FieldsClass and the shared Fields instance supply criteria operands,
' each paired with a name constant, and StateRegion returns a nested field class so criteria can
' reach into the region.
Imports MPLicense
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Utils
Imports DevExpress.Xpo

Public Class Postcode : Inherits MPBaseObject
    ''' <summary>
    ''' The private field is the key, stored in the PostcodeGUID column, and PostcodeGUID below is a
    ''' read-only alias of it.
    ''' </summary>
    <Key, Persistent("PostcodeGUID")> _
    Private fPostcodeGUID As Guid
    <PersistentAlias("fPostcodeGUID")> _
    Public ReadOnly Property PostcodeGUID() As Guid
        Get
            Return fPostcodeGUID
        End Get
    End Property

    ''' <summary>
    ''' NoForeignKey stops XPO from creating a database foreign key constraint for this association,
    ''' and Delayed defers loading of the member.
    ''' </summary>
    <Association("Postcode-Addresses"), Delayed(), NoForeignKey()> _
    Public ReadOnly Property Addresses() As XPCollection(Of Address)
        Get
            Return Nothing
        End Get
    End Property
    Dim fSuburb As String
    <Size(50)> _
    Public Property Suburb() As String
        Get
            Return fSuburb
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Suburb", fSuburb, value)
        End Set
    End Property

    'Far easier to bind to strings than ints
    Public ReadOnly Property StateText() As String
        Get
            ' With no region set, this returns an empty string instead of Nothing, so a bound text
            ' column shows blank. Otherwise it shows the region's StateRegion_ value.
            If _stateRegions Is Nothing Then
                Return ""
            Else
                Return _stateRegions.StateRegion_
            End If
        End Get
    End Property

    Private _stateRegions As StateRegion
    ''' <summary>
    ''' The reference is stored in the StateID column and paired with the StateRegion side through
    ''' the association name StateRegion-Postcode. Changing it also changes what StateText returns.
    ''' </summary>
    <Persistent("StateID"), Association("StateRegion-Postcode")> _
    Public Property StateRegion() As StateRegion
        Get
            Return _stateRegions
        End Get
        Set(ByVal value As StateRegion)
            SetPropertyValue("StateRegion", _stateRegions, value)
        End Set
    End Property

    <Association("Referrers-Postcode"), Delayed(), NoForeignKey()> _
    Public ReadOnly Property Referrers() As XPCollection(Of Referrers)
        Get
            Return Nothing
        End Get
    End Property

    Dim fPostcode_ As String
    ''' <summary>
    ''' Size(10) caps the stored postcode at 10 characters in a column named Postcode, while code
    ''' uses Postcode_.
    ''' </summary>
    <Size(10), Persistent("Postcode")> _
    Public Property Postcode_() As String
        Get
            Return fPostcode_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Postcode_", fPostcode_, value)
        End Set
    End Property

    Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        'Assign a GUID when a new Postcode object is created
        fPostcodeGUID = Guid.NewGuid()
    End Sub

    ' In the code below these constructors set the XPO session to be used, otherwise the default session is used.
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Private Shared _fields As FieldsClass
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property

    ''' <summary>
    ''' Unlike the field classes of Phone and PhoneType, this one inherits MPBaseObject.FieldsClass.
    ''' Each operand passes its name constant to GetNestedName, so a path given to the constructor
    ''' becomes its prefix.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        'For XPO Instant Feedback
        Public Const fPostcodeGUIDFieldName As String = "fPostcodeGUID"
        Public ReadOnly Property fPostcodeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(fPostcodeGUIDFieldName))
            End Get
        End Property

        Public Const PostcodeGUIDFieldName As String = "PostcodeGUID"
        Public ReadOnly Property PostcodeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(PostcodeGUIDFieldName))
            End Get
        End Property

        Public Const AddressesFieldName As String = "Addresses"
        Public ReadOnly Property Addresses() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(AddressesFieldName))
            End Get
        End Property
        Public Const ReferrersFieldName As String = "Referrers"
        Public ReadOnly Property Referrers() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(ReferrersFieldName))
            End Get
        End Property

        Public Const SuburbFieldName As String = "Suburb"
        Public ReadOnly Property Suburb() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SuburbFieldName))
            End Get
        End Property

        'Far easier to bind to strings than ints
        Public Const StateTextFieldName As String = "StateText"
        ''' <summary>
        ''' StateText has no setter or alias, so this operand names a computed member rather than a
        ''' stored column.
        ''' </summary>
        Public ReadOnly Property StateText() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(StateTextFieldName))
            End Get
        End Property
        Public Const StateRegionFieldName As String = "StateRegion"
        Public ReadOnly Property StateRegion() As StateRegion.FieldsClass
            Get
                ' Hands the nested path on, so operands taken from the returned
                ' StateRegion.FieldsClass get the prefix StateRegion.
                Return New StateRegion.FieldsClass(GetNestedName(StateRegionFieldName))
            End Get
        End Property

        Public Const Postcode_FieldName As String = "Postcode_"
        Public ReadOnly Property Postcode_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(Postcode_FieldName))
            End Get
        End Property
    End Class
End Class
