' Persists a configurable field definition through XPO. It holds a name, a Guid link to a parent
' list, and flags plus two short titles that set which extra inputs go with the field. Every
' public setter goes through SetPropertyValue, so XPO records the change and raises change
' notifications before the object is saved. The key is generated by XPO and can only be read.
' AfterConstruction runs only for newly created objects, so the defaults it writes never overwrite
' values loaded from the database.
Imports System
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic

Public Class CustomListField
    Inherits MPBaseObject

    ''' <summary>
    ''' Key(True) asks XPO to generate the Guid, and Persistent maps this private field to the
    ''' column CustomListFieldGUID, so the public property below needs no setter.
    ''' </summary>
    <Key(True), Persistent("CustomListFieldGUID")>
    Private _customListFieldGUID As Guid

    Private _customListFieldName As String
    Private _perConsult As Boolean = False
    ''' <summary>
    ''' This is a plain Guid reference to the parent list, not an XPO association, so finding the
    ''' fields of a list takes a criteria query on this value.
    ''' </summary>
    Private _customListGUID As Guid
    Private _multiSelect As Boolean = False
    Private _showCheckbox1 As Boolean = False
    Private _showCheckbox2 As Boolean = False
    Private _showNotes As Boolean = False
    Private _showDate As Boolean = False
    Private _checkbox1Title As String
    Private _checkbox2Title As String

    Public ReadOnly Property CustomListFieldGUID As Guid
        Get
            Return _customListFieldGUID
        End Get
    End Property

    ''' <summary>
    ''' Size(255) sets the database column width for the name.
    ''' </summary>
    <Size(255)>
    Public Property CustomListFieldName As String
        Get
            Return _customListFieldName
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("CustomListFieldName", _customListFieldName, value)
        End Set
    End Property

    Public Property PerConsult As Boolean
        Get
            Return _perConsult
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("PerConsult", _perConsult, value)
        End Set
    End Property

    ''' <summary>
    ''' The index is non-unique because many fields share one parent list, and lookups by list
    ''' filter on this column.
    ''' </summary>
    <Indexed(Unique:=False)>
    Public Property CustomListGUID As Guid
        Get
            Return _customListGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("CustomListGUID", _customListGUID, value)
        End Set
    End Property

    Public Property MultiSelect As Boolean
        Get
            Return _multiSelect
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("MultiSelect", _multiSelect, value)
        End Set
    End Property

    Public Property ShowCheckbox1 As Boolean
        Get
            Return _showCheckbox1
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ShowCheckbox1", _showCheckbox1, value)
        End Set
    End Property
    Public Property ShowCheckbox2 As Boolean
        Get
            Return _showCheckbox2
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ShowCheckbox2", _showCheckbox2, value)
        End Set
    End Property

    Public Property ShowNotes As Boolean
        Get
            Return _showNotes
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ShowNotes", _showNotes, value)
        End Set
    End Property

    Public Property ShowDate As Boolean
        Get
            Return _showDate
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ShowDate", _showDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Both checkbox titles are limited to a 50-character column.
    ''' </summary>
    <Size(50)>
    Public Property Checkbox1Title As String
        Get
            Return _checkbox1Title
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Checkbox1Title", _checkbox1Title, value)
        End Set
    End Property

    <Size(50)>
    Public Property Checkbox2Title As String
        Get
            Return _checkbox2Title
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Checkbox2Title", _checkbox2Title, value)
        End Set
    End Property

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The parameterless constructor binds the object to Session.DefaultSession, so objects created
    ''' this way are saved through that session rather than one supplied by the caller.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    ''' <summary>
    ''' This runs only when a new object is created, not when one is loaded. The titles start as
    ''' empty strings instead of Nothing, and each flag is written through its setter, so a new
    ''' object carries explicit values from the start.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Checkbox1Title = ""
        Checkbox2Title = ""
        ShowCheckbox1 = False
        ShowCheckbox2 = False
        ShowDate = False
        ShowNotes = False
        MultiSelect = False
        PerConsult = False
    End Sub

End Class
