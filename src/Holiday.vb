' Describes a holiday with a title, a location, the date it falls on and an active flag, stored in
' the table named Holidays rather than one named after the class. New holidays start active
' because AfterConstruction sets the flag, while loaded ones keep their stored value. Each
' property writes through SetPropertyValue, and the shared Fields object with its name constants
' gives typed operands for filtering, for example on OccursOn and IsActive together.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


<PersistentAttribute("Holidays")> _
Public Class Holiday
    Inherits MPBaseObject

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Goes through the property setter, so the object is marked changed as soon as it is
        ' created; AfterConstruction does not run for records read from the database.
        IsActive = True
    End Sub

    Private _holidayGUID As Guid
    ''' <summary>
    ''' Key(True) lets XPO generate the Guid on the first save.
    ''' </summary>
    <Key(True)> _
    Public Property HolidayGUID() As Guid
        Get
            Return _holidayGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("HolidayGUID", _holidayGUID, value)
        End Set
    End Property


    Private _title As String
    ''' <summary>
    ''' Size caps this column at 255 characters; Location below is capped at 100.
    ''' </summary>
    <Size(255)> _
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Title", _title, value)
        End Set
    End Property

    Private _location As String
    <Size(100)> _
    Public Property Location() As String
        Get
            Return _location
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Location", _location, value)
        End Set
    End Property

    Private _occursOn As Date
    ''' <summary>
    ''' Holds a full Date value, so filters for a single day need to account for any time part
    ''' stored with it.
    ''' </summary>
    Public Property OccursOn() As Date
        Get
            Return _occursOn
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("OccursOn", _occursOn, value)
        End Set
    End Property

    Private _isActive As Boolean
    Public Property IsActive() As Boolean
        Get
            Return _isActive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsActive", _isActive, value)
        End Set
    End Property


    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Sub New()
        End Sub

        Public Sub New(propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property HolidayGUID As OperandProperty
            Get
                ' For a FieldsClass built with a path such as "Holiday", GetNestedName turns
                ' HolidayGUIDFieldName into "Holiday.HolidayGUID"; the shared instance returns
                ' just "HolidayGUID".
                Return New OperandProperty(GetNestedName(HolidayGUIDFieldName))
            End Get
        End Property

        Public Const HolidayGUIDFieldName As String = "HolidayGUID"

        Public ReadOnly Property Title As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(TitleFieldName))
            End Get
        End Property
        Public Const TitleFieldName As String = "Title"

        Public ReadOnly Property Location As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(LocationFieldName))
            End Get
        End Property
        Public Const LocationFieldName As String = "Location"

        Public ReadOnly Property OccursOn As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(OccursOnFieldName))
            End Get
        End Property
        Public Const OccursOnFieldName As String = "OccursOn"

        Public ReadOnly Property IsActive As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IsActiveFieldName))
            End Get
        End Property
        Public Const IsActiveFieldName As String = "IsActive"
    End Class

    Private Shared _Fields As FieldsClass

End Class
