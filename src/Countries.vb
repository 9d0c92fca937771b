Imports DevExpress.Xpo
Imports System
Imports System.ComponentModel
Imports MPLicense.Config

''' <summary>
''' Lookup of countries keyed by an integer ID.
''' </summary>
Public Class Countries
    Inherits MPBaseObject
    ''' <summary>
    ''' Member names here are literal strings, so they must be kept in step with the property
    ''' names by hand.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property CountryID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CountryID"))
            End Get
        End Property
        Public ReadOnly Property Country() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Country"))
            End Get
        End Property
        Public ReadOnly Property CountryCode() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CountryCode"))
            End Get
        End Property
    End Class
    Private fCountryID As Integer
    Private fCountry As String
    Private fCountryCode As Integer

    ''' <summary>
    ''' Key(True) lets the key be generated on first save. A new row has 0 until then.
    ''' </summary>
    <Key(True)> _
    Public Property CountryID() As Integer
        Get
            Return fCountryID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("CountryID", fCountryID, value)
        End Set
    End Property

    ''' <summary>
    ''' Only 20 characters of the country name fit the column.
    ''' </summary>
    <Size(20)> _
    Public Property Country() As String
        Get
            Return fCountry
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Country", fCountry, value)
        End Set
    End Property

    ''' <summary>
    ''' The code is stored as an integer, so any leading zeros are not kept.
    ''' </summary>
    Public Property CountryCode() As Integer
        Get
            Return fCountryCode
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("CountryCode", fCountryCode, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub

    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:

    End Sub

    ''' <summary>
    ''' Nothing is initialised for new countries; the key comes from the save and the other
    ''' fields start empty or 0.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()


    End Sub

#Region "Base"

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


#End Region


End Class
