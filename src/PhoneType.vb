' Maps a phone type lookup record to XPO: a GUID key, a name of up to 20 characters and a mobile
' flag. Its PhoneType-Phone association is the collection end of Phone.PhoneType. The key lives in
' a private field that AfterConstruction fills once for each new object, and the public
' PhoneTypeGUID only exposes it. FieldsClass and the shared Fields instance supply criteria
' operands for the members.
Imports MPLicense
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Utils
Imports DevExpress.Xpo

Public Class PhoneType : Inherits MPBaseObject

    ''' <summary>
    ''' The private field is the key, stored in the PhoneTypeGUID column. The public property has no
    ''' setter, so the key changes only through this field.
    ''' </summary>
    <Key, Persistent("PhoneTypeGUID")> _
    Private fPhoneTypeGUID As Guid
    ''' <summary>
    ''' PersistentAlias makes criteria on PhoneTypeGUID resolve to the field, so both names query
    ''' the same column.
    ''' </summary>
    <PersistentAlias("fPhoneTypeGUID")> _
    Public ReadOnly Property PhoneTypeGUID() As Guid
        Get
            Return fPhoneTypeGUID
        End Get
    End Property

    Dim fPhoneType_ As String
    ''' <summary>
    ''' Persistent("PhoneType") stores the value in a column named PhoneType, while code and
    ''' criteria use the name PhoneType_.
    ''' </summary>
    <Size(20), Persistent("PhoneType")> _
    Public Property PhoneType_() As String
        Get
            Return fPhoneType_
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PhoneType_", fPhoneType_, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name must equal the one on Phone.PhoneType for XPO to pair them. Delayed
    ''' defers loading of this member.
    ''' </summary>
    <Association("PhoneType-Phone", GetType(Phone)), Delayed()> _
    Public ReadOnly Property Phone() As XPCollection(Of Phone)
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Describe whether the phone is a landline or mobile
    ''' </summary>
	Dim fIsMobilePhoneType As Boolean
    Public Property IsMobilePhoneType() As Boolean
		Get
            Return fIsMobilePhoneType
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsMobilePhoneType", fIsMobilePhoneType, value)
        End Set
    End Property

	Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		'Assign a GUID when a new PhoneType object is created
		fPhoneTypeGUID = Guid.NewGuid()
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

    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Names the private field fPhoneTypeGUID, while the next operand names its alias
        ''' PhoneTypeGUID, and both reach the same key column.
        ''' </summary>
        Public ReadOnly Property fPhoneTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("fPhoneTypeGUID"))
            End Get
        End Property

        Public ReadOnly Property PhoneTypeGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneTypeGUID"))
            End Get
        End Property

        ''' <summary>
        ''' The name constants let string-based code use the same member names as these operands.
        ''' </summary>
        Public Const [PhoneType_FieldName] As String = "PhoneType_"
        Public ReadOnly Property PhoneType_() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName([PhoneType_FieldName]))
            End Get
        End Property

        Public Const [PhoneFieldName] As String = "Phone"
        Public ReadOnly Property Phone() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName([PhoneFieldName]))
            End Get
        End Property

        Public ReadOnly Property IsMobilePhoneType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("IsMobilePhoneType"))
            End Get
        End Property
    End Class

End Class
