' Defines the persisted contact type lookup record: an XPO-generated integer key, a name of up to
' 50 characters, a ReminderTemplateTypes flag and the one side of the ContactTypes-Contacts
' association. The nested FieldsClass builds typed criteria operands for these members, and the
' shared Fields property hands out one cached root instance of it for writing queries.
Imports MPLicense.Config
Imports DevExpress.Xpo
Imports System.ComponentModel
Public Class ContactTypes

    Inherits MPBaseObject

    ''' <summary>
    ''' Builds criteria operands for this type's members; when constructed with a property name it
    ''' prefixes every member path, so Contacts.Fields.ContactTypes.ContactType resolves to the path
    ''' ContactTypes.ContactType.
    ''' </summary>
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property ContactTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ContactTypeID"))
            End Get
        End Property
        Public ReadOnly Property ContactType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ContactType"))
            End Get
        End Property
        Public ReadOnly Property Contacts() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Contacts"))
            End Get
        End Property
        Public ReadOnly Property ReminderTemplateTypes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ReminderTemplateTypes"))
            End Get
        End Property
    End Class

    Private fContactTypeID As Integer
    Private fContactType As String
    Private _reminderTemplateTypes As Boolean

    ''' <summary>
    ''' Key(True) lets XPO generate the integer key when a new record is saved, so callers normally
    ''' leave it unset.
    ''' </summary>
    <Key(True)> _
    Public Property ContactTypeID() As Integer
        Get
            Return fContactTypeID
        End Get
        Set(ByVal value As Integer)
            ' SetPropertyValue stores the value and raises XPO's change notification, so the
            ' object is marked modified and written on commit.
            SetPropertyValue("ContactTypeID", fContactTypeID, value)
        End Set
    End Property

    <Size(50)> _
    Public Property ContactType() As String
        Get
            Return fContactType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ContactType", fContactType, value)
        End Set
    End Property

    ''' <summary>
    ''' Pairs with Contacts.ContactTypes under the same association name; NoForeignKey stops XPO
    ''' from creating a database foreign key constraint for it.
    ''' </summary>
    <Association("ContactTypes-Contacts", GetType(Contacts)), NoForeignKey()> _
    Public ReadOnly Property Contacts() As XPCollection(Of Contacts)
        Get
            Return Nothing
        End Get
    End Property

    Public Property ReminderTemplateTypes() As Boolean
        Get
            Return _reminderTemplateTypes
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ReminderTemplateTypes", _reminderTemplateTypes, value)
        End Set
    End Property
    ''' <summary>
    ''' XPO uses this constructor both when loading and when creating records, so setup for new
    ''' records belongs in AfterConstruction.
    ''' </summary>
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

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Created on first access and then shared by every caller; it has no prefix, so its operands
    ''' name this class's members directly.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
End Class
