' Persists a service type as a GUID-keyed XPO object with a short name and a description. In code
' the name property is called ServiceType_, but it maps to a column named ServiceType.
' SetPropertyValue and criteria use the code name, while the database uses the column name.
Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering

Public Class ServiceType
	Inherits MPBaseObject


    <Size(50), DevExpress.Xpo.Persistent("ServiceType")>
	    Public Property ServiceType_() As [String]
	    Get
		Return fServiceType
	    End Get
	    Set(ByVal value As [String])
		SetPropertyValue(Of [String])("ServiceType_", fServiceType, value)
	    End Set
	End Property
    Dim fServiceType As [String]

    ''' <summary>
    ''' Key(True) on a Guid lets XPO generate a new GUID when the object is saved.
    ''' </summary>
    <Key(True)>
    Public Property ServiceTypeGUID() As Guid
	Get
	    Return fServiceTypeGUID
	End Get
	Set(ByVal value As Guid)
	    SetPropertyValue(Of Guid)("ServiceTypeGUID", fServiceTypeGUID, value)
	End Set
    End Property
    Dim fServiceTypeGUID As Guid

	Dim _fDescription As [String]
	<Size(100)>
	Public Property Description() As [String]
		Get
			Return _fDescription
		End Get
		Set(value As [String])
			SetPropertyValue(Of [String])("Description", _fDescription, value)
		End Set
	End Property

    Public Sub New(session As DevExpress.Xpo.Session)
	MyBase.New(session)
    End Sub

    ''' <summary>
    ''' This public parameterless constructor binds to Session.DefaultSession instead of a session
    ''' supplied by the caller.
    ''' </summary>
    Public Sub New()
	MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    Public Overrides Sub AfterConstruction()
	MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' The instance is created on first access and reused, and its FieldsClass offers operands only
    ''' for ServiceType_ and ServiceTypeGUID.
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

Public Shadows Class FieldsClass
	Inherits PersistentBase.FieldsClass

	Public Sub New()
	End Sub
	Public Sub New(ByVal propertyName As String)
	    MyBase.New(propertyName)
	End Sub


	Public ReadOnly Property ServiceType_ As OperandProperty
	    Get
		Return New OperandProperty(GetNestedName("ServiceType_"))
	    End Get
	End Property

	Public ReadOnly Property ServiceTypeGUID As OperandProperty
	    Get
		Return New OperandProperty(GetNestedName("ServiceTypeGUID"))
	    End Get
	End Property
End Class
End Class
