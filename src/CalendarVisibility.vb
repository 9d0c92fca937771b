' Links a Practitioner and a User, both Users objects, with display settings: whether the calendar
' is shown, whether it is read-only, a back colour held as an Integer, and a position in the
' order. XPO persists both references as columns holding the referenced objects' keys.
' AfterConstruction gives each new row a fresh Guid key plus shown, editable and coloured
' defaults. FieldsClass returns Users.FieldsClass for the two references, so criteria can reach
' through them to Users properties.
Imports DevExpress.Xpo

Public Class CalendarVisibility
    Inherits MPBaseObject

    ''' <summary>
    ''' Both references point to the same Users class. Nothing here stops Practitioner and User from
    ''' being the same object, or the same pair from appearing in more than one row.
    ''' </summary>
    Dim fUserCalendarViewGUID As System.Guid
    Dim fPractitioner As Users
    Dim fUser As Users
    Dim fCalendarReadOnly As Boolean
    Dim fShowCalendar As Boolean
    Dim fCalendarBackColour As Integer
    Dim fCalendarOrder As Integer

    <Key(True)>
    Public Property UserCalendarViewGUID As System.Guid
        Get
            Return Me.fUserCalendarViewGUID
        End Get
        Set(ByVal value As System.Guid)
            SetPropertyValue(Of System.Guid)("UserCalendarViewGUID", Me.fUserCalendarViewGUID, value)
        End Set
    End Property

    ''' <summary>
    ''' Persistent names the foreign-key column PractitionerID, while code and criteria still use
    ''' Practitioner.
    ''' </summary>
    <Persistent("PractitionerID")>
    Public Property Practitioner As Users
        Get
            Return Me.fPractitioner
        End Get
        Set(ByVal value As Users)
            SetPropertyValue(Of Users)("Practitioner", Me.fPractitioner, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in the UserID column, while criteria use the property name User.
    ''' </summary>
    <Persistent("UserID")>
    Public Property User As Users
        Get
            Return Me.fUser
        End Get
        Set(ByVal value As Users)
            SetPropertyValue(Of Users)("User", Me.fUser, value)
        End Set
    End Property

    Public Property CalendarReadOnly As Boolean
        Get
            Return Me.fCalendarReadOnly
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalendarReadOnly", Me.fCalendarReadOnly, value)
        End Set
    End Property

    Public Property ShowCalendar As Boolean
        Get
            Return Me.fShowCalendar
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ShowCalendar", Me.fShowCalendar, value)
        End Set
    End Property

    Public Property CalendarBackColour As Integer
        Get
            Return Me.fCalendarBackColour
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("CalendarBackColour", Me.fCalendarBackColour, value)
        End Set
    End Property

    ''' <summary>
    ''' Not set in AfterConstruction, so new rows start at 0, and rows with equal values have no
    ''' defined order here.
    ''' </summary>
    Public Property CalendarOrder As Integer
        Get
            Return Me.fCalendarOrder
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("CalendarOrder", Me.fCalendarOrder, value)
        End Set
    End Property

    ''' <summary>
    ''' The only constructor, so rows must be created on an explicit session.
    ''' </summary>
    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' Set in code instead of waiting for Key(True) generation, so the key exists before the
        ' first save.
        Me.UserCalendarViewGUID = Guid.NewGuid
        Me.ShowCalendar = True
        Me.CalendarReadOnly = False
        Me.CalendarBackColour = -64 ' Light Yellow
    End Sub

    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If fields_ Is Nothing Then
                fields_ = New FieldsClass()
            End If

            Return fields_
        End Get
    End Property

    Private Shared fields_ As FieldsClass

    ''' <summary>
    ''' The constants hold property names, not column names, because GetNestedName and XPO criteria
    ''' work with property names.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Const UserCalendarViewGUIDFieldName As String = "UserCalendarViewGUID"
        Public Const PractitionerFieldName As String = "Practitioner"
        Public Const UserFieldName As String = "User"
        Public Const CalendarReadOnlyFieldName As String = "CalendarReadOnly"
        Public Const ShowCalendarFieldName As String = "ShowCalendar"
        Public Const CalendarBackColourFieldName As String = "CalendarBackColour"
        Public Const CalendarOrderFieldName As String = "CalendarOrder"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property UserCalendarViewGUID As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(CalendarVisibility.FieldsClass.UserCalendarViewGUIDFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Returns a Users.FieldsClass rooted at Practitioner, so any member reached through it
        ''' names a path starting with Practitioner. in the criteria.
        ''' </summary>
        Public ReadOnly Property Practitioner As Users.FieldsClass
            Get
                Return New Users.FieldsClass(Me.GetNestedName(CalendarVisibility.FieldsClass.PractitionerFieldName))
            End Get
        End Property

        ''' <summary>
        ''' Works the same way for User: the prefix is the property name User, not the UserID
        ''' column.
        ''' </summary>
        Public ReadOnly Property User As Users.FieldsClass
            Get
                Return New Users.FieldsClass(Me.GetNestedName(CalendarVisibility.FieldsClass.UserFieldName))
            End Get
        End Property

        Public ReadOnly Property CalendarReadOnly As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(CalendarVisibility.FieldsClass.CalendarReadOnlyFieldName))
            End Get
        End Property

        Public ReadOnly Property ShowCalendar As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(CalendarVisibility.FieldsClass.ShowCalendarFieldName))
            End Get
        End Property

        Public ReadOnly Property CalendarBackColour As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(CalendarVisibility.FieldsClass.CalendarBackColourFieldName))
            End Get
        End Property

        Public ReadOnly Property CalendarOrder As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName(CalendarVisibility.FieldsClass.CalendarOrderFieldName))
            End Get
        End Property
    End Class
End Class
