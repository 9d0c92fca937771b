' Maps a phone number record to XPO and ties each Phone to one PhoneType and one Client through
' named associations, whose other ends are on those classes. New objects get their GUID key and a
' False primary flag in AfterConstruction, which XPO runs only for newly created objects, not for
' loaded ones. Every persisted property goes through SetPropertyValue so that XPO tracks changes.
' The nested FieldsClass and the shared Fields instance build typed criteria operands, and nested
' field classes for PhoneType and Client let criteria reach into those objects without strings.
Imports MPLicense
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Utils
Imports DevExpress.Xpo

Public Class Phone : Inherits MPBaseObject

    ' These fields are used by the assocition of the relationship as foreign keys. 
    <Persistent("PhoneTypeGUID"), Association("PhoneType-Phone"), ExplicitLoading()> _
    Public Property PhoneType() As PhoneType
        Get
            ' There is no backing field here: GetPropertyValue and SetPropertyValue keep the value
            ' in XPO's own per-object store under the name PhoneType, which must match the
            ' property name.
            Return GetPropertyValue(Of PhoneType)("PhoneType")
        End Get
        Set(value As PhoneType)
            SetPropertyValue("PhoneType", value)
        End Set
    End Property

	Private fPhoneNo As String
	''' <summary>
	''' Size(15) caps the PhoneNo column at 15 characters, and PhoneExtension has the same cap.
	''' </summary>
	<Size(15)> _
	Public Property PhoneNo() As String
		Get
			Return fPhoneNo
		End Get
		Set(ByVal value As String)
			SetPropertyValue("PhoneNo", fPhoneNo, value)
		End Set
	End Property

	Private fPhoneExtension As String
	<Size(15)> _
	Public Property PhoneExtension() As String
		Get
			Return fPhoneExtension
		End Get
		Set(ByVal value As String)
			SetPropertyValue("PhoneExtension", fPhoneExtension, value)
		End Set
	End Property

	Private fPrimaryPhone As Boolean
	Public Property PrimaryPhone() As Boolean
		Get
			Return fPrimaryPhone
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("PrimaryPhone", fPrimaryPhone, value)
		End Set
	End Property

	Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		'Assign a GUID when a new Phone object is created
		fPhoneGUID = Guid.NewGuid()
		' This goes through the property rather than the field, so XPO's change notification fires
		' for it, unlike the direct GUID assignment above.
		PrimaryPhone = False
	End Sub

    Private fPhoneGUID As Guid
    ''' <summary>
    ''' Key(True) lets XPO generate the key, and AfterConstruction also fills fPhoneGUID, so a new
    ''' Phone has a key before its first save.
    ''' </summary>
    <Key(True)>
    Public Property PhoneGUID As Guid
        Get
            Return fPhoneGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("PhoneGUID", fPhoneGUID, value)
        End Set
    End Property


    Private m_client As [Client]

    ''' <summary>
    ''' The foreign key is stored in the ClientGUID column. The association name Client-Phones must
    ''' equal the one on Client's collection for XPO to pair the two ends.
    ''' </summary>
    <Persistent("ClientGUID"), Association("Client-Phones")> _
    Public Property Client() As [Client]
        Get
            Return m_client
        End Get
        Set(ByVal value As [Client])
            SetPropertyValue("Client", m_client, value)
        End Set
    End Property

    Private _phoneNotes As String
    Public Property PhoneNotes As String
        Get
            Return Me._phoneNotes
        End Get
        Set(value As String)
            SetPropertyValue("PhoneNotes", Me._phoneNotes, value)
        End Set
    End Property


    Private Shared _fields As FieldsClass


    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ' In the code below these constructors set the XPO session to be used, otherwise the default session is used.
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' The instance is created on the first read and reused after that. It is built with no
    ''' property name, so its operands are top-level names such as PhoneNo.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property

    ''' <summary>
    ''' Each operand property builds a new OperandProperty from GetNestedName, which prefixes the
    ''' member name with the path this instance was constructed with.
    ''' </summary>
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property PhoneType() As PhoneType.FieldsClass
            Get
                ' Passes the nested path on, so Phone.Fields.PhoneType.PhoneType_ yields the
                ' operand PhoneType.PhoneType_, a member of the referenced PhoneType.
                Return New PhoneType.FieldsClass(GetNestedName("PhoneType"))
            End Get
        End Property

        ''' <summary>
        ''' Names starting with f name the same persistent member as the matching public property, so
        ''' criteria can use either.
        ''' </summary>
        Public ReadOnly Property fPhoneNo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneNo"))
            End Get
        End Property

        Public ReadOnly Property PhoneNo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneNo"))
            End Get
        End Property

        Public ReadOnly Property fPhoneExtension() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneExtension"))
            End Get
        End Property

        Public ReadOnly Property PhoneExtension() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneExtension"))
            End Get
        End Property

        Public ReadOnly Property fPrimaryPhone() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PrimaryPhone"))
            End Get
        End Property

        Public ReadOnly Property PrimaryPhone() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PrimaryPhone"))
            End Get
        End Property

        Public ReadOnly Property fPhoneGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneGUID"))
            End Get
        End Property

        Public ReadOnly Property PhoneGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PhoneGUID"))
            End Get
        End Property


        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                ' Works like PhoneType above: Client.FieldsClass receives the path Client, so its
                ' operands resolve through the phone's Client reference.
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property

    End Class
End Class
