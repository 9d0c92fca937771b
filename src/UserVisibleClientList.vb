' Holds one client row for display as a plain in-memory object. NonPersistent keeps XPO from
' mapping it to a table. Its setters assign fields directly, so no session tracks it and no change
' notifications are raised.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data
Imports DevExpress.Data.Filtering

<DevExpress.Xpo.NonPersistent()> _
Public Class UserVisibleClientList
    Public Sub New()
    End Sub

    Private _clientGUID As Guid
    ''' <summary>
    ''' Key() marks ClientGUID as the identity member in this class's XPO metadata.
    ''' </summary>
    <DevExpress.Xpo.Key()> _
    Public Property ClientGUID() As Guid
        Get
            Return _clientGUID
        End Get
        Set(value As Guid)
            _clientGUID = value
        End Set
    End Property
	
    Private _firstName As String
	Public Property FirstName() As String
		Get
			Return _firstName
		End Get
		Set(value As String)
			_firstName = value
		End Set
	End Property		

    Private _lastName As String
	Public Property LastName() As String
		Get
			Return _lastName
		End Get
		Set(value As String)
			_lastName = value
		End Set
	End Property

	''' <summary>
	''' ClientFirstLastName and ClientLastFirstName are stored values, not computed from FirstName
	''' and LastName, so whoever fills the object must set all four to keep them consistent.
	''' </summary>
	Private _clientFirstLastName As String
	Public Property ClientFirstLastName() As String
		Get
			Return _clientFirstLastName
		End Get
		Set(value As String)
			_clientFirstLastName = value
		End Set
	End Property

	Private _clientLastFirstName As String
	Public Property ClientLastFirstName() As String
		Get
			Return _clientLastFirstName
		End Get
		Set(value As String)
			_clientLastFirstName = value
		End Set
	End Property

	''' <summary>
	''' DateTime is not nullable, so a client whose date of birth was never set reads as
	''' DateTime.MinValue.
	''' </summary>
	Private _dateOfBirth As DateTime
	Public Property DateOfBirth() As DateTime
		Get
			Return _dateOfBirth
		End Get
		Set(value As DateTime)
			_dateOfBirth = value
		End Set
	End Property

	Private _clientEntryTypeID As Integer
	Public Property ClientEntryTypeID() As Integer
		Get
			Return _clientEntryTypeID
		End Get
		Set(value As Integer)
			_clientEntryTypeID = value
		End Set
	End Property

	Private _inactive As Boolean
	Public Property Inactive() As Boolean
		Get
			Return _inactive
		End Get
		Set(value As Boolean)
			_inactive = value
		End Set
	End Property

	Private _preferredPaymentTypeGUID As Guid
	Public Property PreferredPaymentTypeGUID() As Guid
		Get
			Return _preferredPaymentTypeGUID
		End Get
		Set(value As Guid)
			_preferredPaymentTypeGUID = value
		End Set
	End Property

	Private _redFlag As Boolean
	Public Property RedFlag() As Boolean
		Get
			Return _redFlag
		End Get
		Set(value As Boolean)
			_redFlag = value
		End Set
	End Property

	''' <summary>
	''' RedFlagNotes is independent of RedFlag, and nothing here clears the notes when the flag is
	''' turned off.
	''' </summary>
	Private _redFlagNotes As String
	Public Property RedFlagNotes() As String
		Get
			Return _redFlagNotes
		End Get
		Set(value As String)
			_redFlagNotes = value
		End Set
	End Property

	Private _friendlyClientID As String
	Public Property FriendlyClientID() As String
		Get
			Return _friendlyClientID
		End Get
		Set(value As String)
			_friendlyClientID = value
		End Set
	End Property


End Class
