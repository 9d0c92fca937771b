' Holds one location record: a name, address lines, phone, email and fax, a colour, stored
' next-invoice and next-payment numbers, a Postcode reference, an abbreviation, a type code and
' two flags. Its key is an integer that AfterConstruction derives from the largest stored
' LocationID before it applies the defaults. SuburbPostcode is worked out from the referenced
' Postcode on each read rather than stored. FieldsClass, reached through the shared Fields
' property, supplies criteria operands. Its Postcode member returns the postcode's own
' FieldsClass, so criteria paths can reach into the referenced record.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Locations : Inherits MPBaseObject

    Private fLocationID As Integer
    Private fLocation As String
    Private fLocationAddressLine1 As String
    Private fLocationAddressLine2 As String
    Private fLocationPhone As String
    Private fLocationEmail As String
    Private fLocationFax As String
    Private fLocationColour As Integer
    Private fLocationNextInvoiceNumber As Integer
    Private fLocationNextPaymentNumber As Integer
    Private fPostcode As Postcode
    Private fLocationInactive As Boolean
    Private fLocationAbbreviation As String
    Private _suburbPostcode As String
    Private _system As Boolean
    Private _locationTypeCode As String
    Private Shared _Fields As FieldsClass

#Region "Persistent Properties"

    ''' <summary>
    ''' This is a plain Key without auto-generation, so XPO does not assign it. AfterConstruction
    ''' has to produce the value for every new location.
    ''' </summary>
    <Key>
    Public Property LocationID As Integer
        Get
            Return fLocationID
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationID", fLocationID, value)
        End Set
    End Property

    <Size(50)>
    Public Property Location As String
        Get
            Return fLocation
        End Get
        Set(value As String)
            SetPropertyValue("Location", fLocation, value)
        End Set
    End Property

    <Size(200)>
    Public Property LocationAddressLine1 As String
        Get
            Return fLocationAddressLine1
        End Get
        Set(value As String)
            SetPropertyValue("LocationAddressLine1", fLocationAddressLine1, value)
        End Set
    End Property

    <Size(200)>
    Public Property LocationAddressLine2 As String
        Get
            Return fLocationAddressLine2
        End Get
        Set(value As String)
            SetPropertyValue("LocationAddressLine2", fLocationAddressLine2, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(14) limits the phone text to 14 characters, and the fax field below has the same limit.
    ''' </summary>
    <Size(14)>
    Public Property LocationPhone As String
        Get
            Return fLocationPhone
        End Get
        Set(value As String)
            SetPropertyValue("LocationPhone", fLocationPhone, value)
        End Set
    End Property

    <Size(50)>
    Public Property LocationEmail As String
        Get
            Return fLocationEmail
        End Get
        Set(value As String)
            SetPropertyValue("LocationEmail", fLocationEmail, value)
        End Set
    End Property

    <Size(14)>
    Public Property LocationFax As String
        Get
            Return fLocationFax
        End Get
        Set(value As String)
            SetPropertyValue("LocationFax", fLocationFax, value)
        End Set
    End Property

    Public Property LocationColour As Integer
        Get
            Return fLocationColour
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationColour", fLocationColour, value)
        End Set
    End Property

    ''' <summary>
    ''' This class only stores the counter and never advances it. The same holds for
    ''' LocationNextPaymentNumber.
    ''' </summary>
    Public Property LocationNextInvoiceNumber As Integer
        Get
            Return fLocationNextInvoiceNumber
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationNextInvoiceNumber", fLocationNextInvoiceNumber, value)
        End Set
    End Property

    Public Property LocationNextPaymentNumber As Integer
        Get
            Return fLocationNextPaymentNumber
        End Get
        Set(value As Integer)
            SetPropertyValue("LocationNextPaymentNumber", fLocationNextPaymentNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' Persistent("PostcodeGUID") stores the reference in a column named PostcodeGUID, which holds
    ''' the postcode's key. Code and criteria still use the property name Postcode.
    ''' </summary>
    <Persistent("PostcodeGUID")>
    Public Property Postcode As Postcode
        Get
            Return fPostcode
        End Get
        Set(value As Postcode)
            SetPropertyValue("Postcode", fPostcode, value)
        End Set
    End Property

    Public Property LocationInactive As Boolean
        Get
            Return fLocationInactive
        End Get
        Set(value As Boolean)
            SetPropertyValue("LocationInactive", fLocationInactive, value)
        End Set
    End Property

    <Size(3)>
    Public Property LocationAbbreviation As String
        Get
            Return fLocationAbbreviation
        End Get
        Set(value As String)
            SetPropertyValue("LocationAbbreviation", fLocationAbbreviation, value)
        End Set
    End Property

    ''' <summary>
    ''' The property is read-only with no PersistentAlias, so XPO does not store it. It returns
    ''' Postcode.Suburb only when a postcode is set and its PostcodeGUID is not Guid.Empty. A
    ''' missing postcode, or one with an empty key, gives "". The backing field is overwritten on
    ''' every read and holds only the last result.
    ''' </summary>
    Public ReadOnly Property SuburbPostcode As String
        Get
            If Not IsNothing(Postcode) AndAlso Postcode.PostcodeGUID <> Guid.Empty Then
                _suburbPostcode = Postcode.Suburb
            Else
                _suburbPostcode = ""
            End If
            Return _suburbPostcode
        End Get
    End Property

    Public Property System As Boolean
        Get
            Return _system
        End Get
        Set(value As Boolean)
            SetPropertyValue("System", _system, value)
        End Set
    End Property

    ''' <summary>
    ''' Size(1) limits the code to a single character, which the "R" default fits.
    ''' </summary>
    <Size(1)>
    Public Property LocationTypeCode As String
        Get
            Return _locationTypeCode
        End Get
        Set(value As String)
            SetPropertyValue("LocationTypeCode", _locationTypeCode, value)
        End Set
    End Property

#End Region

#Region "Collections"
#End Region

#Region "Non Persistent Properties"
#End Region

#Region "Constructor"
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Because this constructor is Private, code outside the class must use the constructor that
    ''' takes a Session.
    ''' </summary>
    Private Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
#End Region

#Region "Events"
    Public Overrides Sub AfterConstruction()
        ' Runs only for new locations. Example: stored IDs 0, 1 and 7 give a Max of 7 and a
        ' candidate of 8. An empty table returns NULL, which gives 0.
        MyBase.AfterConstruction()
        ' The SQL reads the stored Locations table directly, so locations created in this session
        ' but not yet saved are not included in the Max.
        Dim i As Object = Session.ExecuteScalar("SELECT Max(LocationID) FROM Locations")
        If IsNothing(i) OrElse IsDBNull(i) Then
            ' When the query returns Nothing or NULL (no location yet), numbering starts at 0.
            LocationID = 0
        Else
            LocationID = CInt(i) + 1
        End If
        ' The candidate is then passed through AbovePendingKeys with LocationID as the key
        ' selector, and the value it returns becomes the final LocationID.
        LocationID = AbovePendingKeys(Of Locations)(LocationID, Function(o) o.LocationID)

        ' A new location starts active and with System False. Its abbreviation is "TMP", which
        ' exactly fills the three-character limit.
        LocationInactive = False
        Me.System = False
        LocationColour = -32
        LocationAbbreviation = "TMP"
        LocationTypeCode = "R"
    End Sub
#End Region

#Region "Methods"
#End Region

#Region "Helpers"
#End Region

#Region "Static Functions"

    ''' <summary>
    ''' This is created on the first read and reused afterwards. Its operands carry no parent path,
    ''' so Locations.Fields.Location gives "Location".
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
    ''' The constants must equal the property names exactly, because GetNestedName builds criteria
    ''' paths from them.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Const LocationIDFieldName As String = "LocationID"
        Public Const LocationFieldName As String = "Location"
        Public Const LocationAddressLine1FieldName As String = "LocationAddressLine1"
        Public Const LocationAddressLine2FieldName As String = "LocationAddressLine2"
        Public Const LocationPhoneFieldName As String = "LocationPhone"
        Public Const LocationEmailFieldName As String = "LocationEmail"
        Public Const LocationFaxFieldName As String = "LocationFax"
        Public Const LocationColourFieldName As String = "LocationColour"
        Public Const LocationNextInvoiceNumberFieldName As String = "LocationNextInvoiceNumber"
        Public Const LocationNextPaymentNumberFieldName As String = "LocationNextPaymentNumber"
        Public Const PostcodeFieldName As String = "Postcode"
        Public Const LocationInactiveFieldName As String = "LocationInactive"
        Public Const LocationAbbreviationFieldName As String = "LocationAbbreviation"
        ''' <summary>
        ''' SuburbPostcode is computed rather than stored, so this operand names a property that has
        ''' no column behind it.
        ''' </summary>
        Public Const SuburbPostcodeFieldName As String = "SuburbPostcode"
        Public Const SystemFieldName As String = "System"
        Public Const LocationTypeCodeFieldName As String = "LocationTypeCode"

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property LocationID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationIDFieldName))
            End Get
        End Property
        Public ReadOnly Property Location() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationFieldName))
            End Get
        End Property
        Public ReadOnly Property LocationAddressLine1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationAddressLine1FieldName))
            End Get
        End Property
        Public ReadOnly Property LocationAddressLine2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationAddressLine2FieldName))
            End Get
        End Property
        Public ReadOnly Property LocationPhone() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationPhoneFieldName))
            End Get
        End Property
        Public ReadOnly Property LocationEmail() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationEmailFieldName))
            End Get
        End Property
        Public ReadOnly Property LocationFax() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationFaxFieldName))
            End Get
        End Property
        Public ReadOnly Property LocationColour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationColourFieldName))
            End Get
        End Property

        Public ReadOnly Property LocationNextInvoiceNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationNextInvoiceNumberFieldName))
            End Get
        End Property

        Public ReadOnly Property LocationNextPaymentNumber() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationNextPaymentNumberFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Returns the Postcode class's FieldsClass, built with the path "Postcode", so every
        ''' member on it produces a path prefixed with "Postcode.". If this FieldsClass itself was
        ''' built with a parent path, that parent path comes first again.
        ''' </summary>
        Public ReadOnly Property Postcode() As Postcode.FieldsClass
            Get
                Return New Postcode.FieldsClass(GetNestedName(PostcodeFieldName))
            End Get

        End Property
        Public ReadOnly Property LocationInactive() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationInactiveFieldName))
            End Get

        End Property
        Public ReadOnly Property LocationAbbreviation() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationAbbreviationFieldName))
            End Get

        End Property
        Public ReadOnly Property SuburbPostcode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SuburbPostcodeFieldName))
            End Get

        End Property
        Public ReadOnly Property System() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SystemFieldName))
            End Get

        End Property
        Public ReadOnly Property LocationTypeCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationTypeCodeFieldName))
            End Get

        End Property
    End Class

#End Region

End Class
