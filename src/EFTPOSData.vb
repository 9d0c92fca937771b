' Stores one EFTPOS transaction per row, keyed by a string ID that the caller supplies. ClientGUID
' and GLGUID are plain Guid columns, so no XPO association keeps them in step with other objects.
' Every setter routes through SetPropertyValue so the session sees each change. The nested
' FieldsClass gives one name constant and one criteria operand for each of the fifteen mapped
' properties.
Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Public Class EFTPOSData
	Inherits MPBaseObject

	''' <summary>
	''' The backing fields for TransactionType, ClientGUID, TransactionDateTime, TerminalID,
	''' MerchantID and Amount are declared here, away from their properties further down.
	''' </summary>
	Dim _Amount As Double

	Dim _MerchantID As String

	Dim _TerminalID As String

	Dim _TransactionDateTime As DateTime

	Dim _ClientGUID As Guid

	Dim _TransactionType As String

	Dim _ID As String
	''' <summary>
	''' Key() without True means XPO does not generate this key. ID must therefore be set to a
	''' unique value before the object is saved, and a duplicate value fails when the session
	''' commits.
	''' </summary>
	<DevExpress.Xpo.Key()>
	Public Property ID() As String
		Get
			Return _ID
		End Get
		Set(Value As String)
			SetPropertyValue("ID", _ID, Value)
		End Set
	End Property

	Dim _ReferenceNumber As String
	Public Property ReferenceNumber() As String
		Get
			Return _ReferenceNumber
		End Get
		Set(Value As String)
			SetPropertyValue("ReferenceNumber", _ReferenceNumber, Value)
		End Set
	End Property

	Dim _Status As String
	Public Property Status() As String
		Get
			Return _Status
		End Get
		Set(Value As String)
			SetPropertyValue("Status", _Status, Value)
		End Set
	End Property

	Dim _Result As String
	Public Property Result() As String
		Get
			Return _Result
		End Get
		Set(Value As String)
			SetPropertyValue("Result", _Result, Value)
		End Set
	End Property

	Dim _AuthorisationCode As String
	Public Property AuthorisationCode() As String
		Get
			Return _AuthorisationCode
		End Get
		Set(Value As String)
			SetPropertyValue("AuthorisationCode", _AuthorisationCode, Value)
		End Set
	End Property

	Dim _CardType As String
	Public Property CardType() As String
		Get
			Return _CardType
		End Get
		Set(Value As String)
			SetPropertyValue("CardType", _CardType, Value)
		End Set
	End Property

	''' <summary>
	''' TipAmount is stored as an Integer, unlike the Double Amount, so it holds whole numbers only.
	''' </summary>
	Dim _TipAmount As Integer
	Public Property TipAmount() As Integer
		Get
			Return _TipAmount
		End Get
		Set(Value As Integer)
			SetPropertyValue("TipAmount", _TipAmount, Value)
		End Set
	End Property

	Dim _TipCompletionReference As String
	Public Property TipCompletionReference() As String
		Get
			Return _TipCompletionReference
		End Get
		Set(Value As String)
			SetPropertyValue("TipCompletionReference", _TipCompletionReference, Value)
		End Set
	End Property

	Dim fGLGUID As Guid
	Public Property GLGUID As Guid
		Get
			Return fGLGUID
		End Get
		Set(value As Guid)
			SetPropertyValue("GLGUID", fGLGUID, value)
		End Set
	End Property

	''' <summary>
	''' Size(1) limits the column to a single character, so a code longer than one character will
	''' not fit.
	''' </summary>
	<DevExpress.Xpo.Size(1)>
	Public Property TransactionType() As String
		Get
			Return _TransactionType
		End Get
		Set(Value As String)
			SetPropertyValue("TransactionType", _TransactionType, Value)
		End Set
	End Property

	Public Property ClientGUID() As Guid
		Get
			Return _ClientGUID
		End Get
		Set(Value As Guid)
			SetPropertyValue(Of Guid)("ClientGUID", _ClientGUID, Value)
		End Set
	End Property

	Public Property TransactionDateTime() As DateTime
		Get
			Return _TransactionDateTime
		End Get
		Set(Value As DateTime)
			SetPropertyValue("TransactionDateTime", _TransactionDateTime, Value)
		End Set
	End Property

	''' <summary>
	''' The TerminalID and MerchantID columns are both limited to 10 characters.
	''' </summary>
	<DevExpress.Xpo.Size(10)>
	Public Property TerminalID() As String
		Get
			Return _TerminalID
		End Get
		Set(Value As String)
			SetPropertyValue("TerminalID", _TerminalID, Value)
		End Set
	End Property

	<DevExpress.Xpo.Size(10)>
	Public Property MerchantID() As String
		Get
			Return _MerchantID
		End Get
		Set(Value As String)
			SetPropertyValue("MerchantID", _MerchantID, Value)
		End Set
	End Property

	''' <summary>
	''' Amount is a Double, so a value such as 0.1 is held as a binary approximation, and sums of
	''' many amounts can drift by small fractions.
	''' </summary>
	Public Property Amount() As Double
		Get
			Return _Amount
		End Get
		Set(Value As Double)
			SetPropertyValue(Of Double)("Amount", _Amount, Value)
		End Set
	End Property

	''' <summary>
	''' The private parameterless constructor chains to MPBaseObject's parameterless constructor, so
	''' outside code creates instances with a session.
	''' </summary>
	Private Sub New()
		MyBase.New()
	End Sub
	Public Sub New(session As DevExpress.Xpo.Session)
		MyBase.New(session)
	End Sub
	''' <summary>
	''' This protected overload forwards an explicit XPClassInfo to the base and can only be called
	''' from derived classes.
	''' </summary>
	Protected Sub New(session As DevExpress.Xpo.Session, classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
		MyBase.New(session, classInfo)
	End Sub

	''' <summary>
	''' The instance is created on first access and reused. Its operands carry bare names, so
	''' Fields.Amount gives the operand Amount for use in a CriteriaOperator.
	''' </summary>
	Public Shared Shadows ReadOnly Property Fields As FieldsClass
		Get
			If _Fields Is Nothing Then
				_Fields = New FieldsClass
			End If
			Return _Fields
		End Get
	End Property
	Private Shared _Fields As FieldsClass

#Region "FieldsClass"
	''' <summary>
	''' This class inherits PersistentBase.FieldsClass directly, so the operands it inherits come
	''' from PersistentBase rather than from the MPBaseObject.FieldsClass used by the other
	''' persistent classes.
	''' </summary>
	Public Shadows Class FieldsClass
		Inherits DevExpress.Xpo.PersistentBase.FieldsClass

		''' <summary>
		''' Each constant must equal the property it names, because the operand getters below build
		''' their paths from these constants; renaming a property means updating its constant too.
		''' </summary>
		Public Const IDFieldName As String = "ID"
		Public Const ReferenceNumberFieldName As String = "ReferenceNumber"
		Public Const StatusFieldName As String = "Status"
		Public Const ResultFieldName As String = "Result"
		Public Const AuthorisationCodeFieldName As String = "AuthorisationCode"
		Public Const CardTypeFieldName As String = "CardType"
		Public Const TipAmountFieldName As String = "TipAmount"
		Public Const TipCompletionReferenceFieldName As String = "TipCompletionReference"
		Public Const GLGUIDFieldName As String = "GLGUID"
		Public Const TransactionTypeFieldName As String = "TransactionType"
		Public Const ClientGUIDFieldName As String = "ClientGUID"
		Public Const TransactionDateTimeFieldName As String = "TransactionDateTime"
		Public Const TerminalIDFieldName As String = "TerminalID"
		Public Const MerchantIDFieldName As String = "MerchantID"
		Public Const AmountFieldName As String = "Amount"

		Public Sub New()
		End Sub
		Public Sub New(propertyName As String)
			MyBase.New(propertyName)
		End Sub

		''' <summary>
		''' GetNestedName prefixes the name with the path given to New(propertyName), so New
		''' FieldsClass("Payment").ID gives Payment.ID.
		''' </summary>
		Public ReadOnly Property ID As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(IDFieldName))
			End Get
		End Property

		Public ReadOnly Property ReferenceNumber As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(ReferenceNumberFieldName))
			End Get
		End Property

		Public ReadOnly Property Status As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(StatusFieldName))
			End Get
		End Property

		Public ReadOnly Property Result As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(ResultFieldName))
			End Get
		End Property

		Public ReadOnly Property AuthorisationCode As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(AuthorisationCodeFieldName))
			End Get
		End Property

		Public ReadOnly Property CardType As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(CardTypeFieldName))
			End Get
		End Property

		Public ReadOnly Property TipAmount As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(TipAmountFieldName))
			End Get
		End Property

		Public ReadOnly Property TipCompletionReference As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(TipCompletionReferenceFieldName))
			End Get
		End Property

		Public ReadOnly Property GLGUID As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(GLGUIDFieldName))
			End Get
		End Property

		Public ReadOnly Property TransactionType As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(TransactionTypeFieldName))
			End Get
		End Property

		Public ReadOnly Property ClientGUID As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(ClientGUIDFieldName))
			End Get
		End Property

		Public ReadOnly Property TransactionDateTime As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(TransactionDateTimeFieldName))
			End Get
		End Property

		Public ReadOnly Property TerminalID As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(TerminalIDFieldName))
			End Get
		End Property

		Public ReadOnly Property MerchantID As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(MerchantIDFieldName))
			End Get
		End Property

		Public ReadOnly Property Amount As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(AmountFieldName))
			End Get
		End Property
	End Class
#End Region

End Class
