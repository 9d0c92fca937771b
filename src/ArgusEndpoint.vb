' Persists one connection record for an Argus server through XPO: its address and port,
' credentials, a default flag and two site labels. Each endpoint owns ArgusServiceCategory
' objects, which in turn own ArgusServicePractitioner objects. Because both associations are
' aggregated, deleting an endpoint deletes the whole chain below it. Every setter goes through
' SetPropertyValue so the session can track the change. The nested FieldsClass supplies criteria
' operands for building queries on these columns.
Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Imports vellaLix
Public Class ArgusEndpoint
	Inherits MPBaseObject

	Dim fargusEndpointID As Integer
	''' <summary>
	''' Key(True) lets XPO generate the key on save, so new endpoints leave ArgusEndpointID unset.
	''' </summary>
	<Key(True)>
	Public Property ArgusEndpointID() As Integer
		Get
			Return fargusEndpointID
		End Get
		Set(ByVal Value As Integer)
			SetPropertyValue(Of Integer)("ArgusEndpointID", fargusEndpointID, Value)
		End Set
	End Property

	Dim _argusServerHostnameIP As String
	''' <summary>
	''' Size(500) makes this column 500 characters wide, while the username and password columns are
	''' 200.
	''' </summary>
	<DevExpress.Xpo.Size(500)>
	Public Property ArgusServerHostnameIP As String
		Get
			Return _argusServerHostnameIP
		End Get
		Set(ByVal Value As String)
			SetPropertyValue(Of String)("ArgusServerHostnameIP", _argusServerHostnameIP, Value)
		End Set
	End Property

	Dim _argusServerPort As Integer
	Public Property ArgusServerPort As Integer
		Get
			Return _argusServerPort
		End Get
		Set(ByVal Value As Integer)
			SetPropertyValue("ArgusServerPort", _argusServerPort, Value)
		End Set
	End Property

	Dim _argusUserName As String
	<DevExpress.Xpo.Size(200)>
	Public Property ArgusUserName As String
		Get
			Return _argusUserName
		End Get
		Set(ByVal Value As String)
			SetPropertyValue(Of String)("ArgusUserName", _argusUserName, Value)
		End Set
	End Property

	Dim _argusPassword As String
	<DevExpress.Xpo.Size(200)>
	Public Property ArgusPassword As String
		Get
			Return _argusPassword
		End Get
		Set(ByVal Value As String)
			SetPropertyValue(Of String)("ArgusPassword", _argusPassword, Value)
		End Set
	End Property

	Dim _defaultEndpoint As Boolean
	Public Property DefaultEndpoint As Boolean
		Get
			Return _defaultEndpoint
		End Get
		Set(ByVal Value As Boolean)
			SetPropertyValue(Of Boolean)("DefaultEndpoint", _defaultEndpoint, Value)
		End Set
	End Property

	Dim _hPIO As String
	<DevExpress.Xpo.Size(100)>
	Public Property HPIO As String
		Get
			Return _hPIO
		End Get
		Set(ByVal Value As String)
			SetPropertyValue(Of String)("HPIO", _hPIO, Value)
		End Set
	End Property

	Dim _siteName As String
	<DevExpress.Xpo.Size(100)>
	Public Property SiteName As String
		Get
			Return _siteName
		End Get
		Set(ByVal Value As String)
			SetPropertyValue(Of String)("SiteName", _siteName, Value)
		End Set
	End Property

	Public Sub New(session As DevExpress.Xpo.Session)
		MyBase.New(session)
	End Sub
	''' <summary>
	''' The private parameterless constructor binds to Session.DefaultSession, so code outside the
	''' class has to pass a session.
	''' </summary>
	Private Sub New()
		MyBase.New(DevExpress.Xpo.Session.DefaultSession)
	End Sub

	''' <summary>
	''' XPO calls AfterConstruction only for newly created objects, not for ones loaded from the
	''' database, so DefaultEndpoint is reset to False only on creation.
	''' </summary>
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		DefaultEndpoint = False
	End Sub

	''' <summary>
	''' XPO pairs this collection with ArgusServiceCategory.ArgusEndpoint only if the two
	''' association names match exactly. Aggregated deletes the categories together with the
	''' endpoint. The string passed to GetCollection must equal this property's name.
	''' </summary>
	<AssociationAttribute("ArgusEndpoint-ArgusServiceCategory", GetType(ArgusServiceCategory)), Aggregated, DelayedAttribute()>
	Public ReadOnly Property ArgusServiceCategory() As XPCollection(Of ArgusServiceCategory)
		Get
			Return GetCollection(Of ArgusServiceCategory)("ArgusServiceCategory")
		End Get
	End Property

	''' <summary>
	''' The instance is created on first access and reused for every later call. It is built without
	''' a property name, so its operands carry bare names: Fields.ArgusUserName yields
	''' ArgusUserName, while New FieldsClass("Endpoint").ArgusUserName yields
	''' Endpoint.ArgusUserName.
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
	Public Shadows Class FieldsClass
		Inherits MPBaseObject.FieldsClass

		''' <summary>
		''' These constants must stay equal to the property names they stand for, because criteria
		''' built from them are resolved by name.
		''' </summary>
		Public Const ArgusServerHostnameIPFieldName As String = "ArgusServerHostnameIP"
		Public Const ArgusUserNameFieldName As String = "ArgusUserName"
		Public Const ArgusPasswordFieldName As String = "ArgusPassword"

		Public Sub New()
		End Sub
		Public Sub New(propertyName As String)
			MyBase.New(propertyName)
		End Sub

		Public ReadOnly Property ArgusEndpointID As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("ArgusEndpointID"))
			End Get
		End Property
		Public ReadOnly Property ArgusServerHostnameIP As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(ArgusServerHostnameIPFieldName))
			End Get
		End Property
		Public ReadOnly Property ArgusServerPort As OperandProperty
			Get
				Return New OperandProperty(GetNestedName("ArgusServerPort"))
			End Get
		End Property
		Public ReadOnly Property ArgusUserName As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(ArgusUserNameFieldName))
			End Get
		End Property
		Public ReadOnly Property ArgusPassword As OperandProperty
			Get
				Return New OperandProperty(GetNestedName(ArgusPasswordFieldName))
			End Get
		End Property
	End Class
#End Region


End Class
