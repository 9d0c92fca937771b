' Defines a persisted record that maps a database field name to a friendly name, a user-defined
' name, an integer field type and an in-use flag, scoped by a practitioner type ID and a table ID.
' Those IDs are plain integers rather than XPO associations, so nothing here loads or checks the
' records they refer to. The nested FieldsClass supplies criteria operands for each member, and
' the shared Fields property caches one root instance of it.
Imports MPLicense.Config
Imports DevExpress.Xpo
Imports System.ComponentModel
Public Class DBFieldMapping

    Inherits MPBaseObject

    ''' <summary>
    ''' Inherits PersistentBase.FieldsClass directly, unlike the field classes of ContactTypes and
    ''' Contacts, which inherit MPBaseObject.FieldsClass.
    ''' </summary>
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        ''' <summary>
        ''' Operands here use string literals rather than name constants, so renaming a property
        ''' also means editing the matching literal.
        ''' </summary>
        Public ReadOnly Property DBFieldMappingID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DBFieldMappingID"))
            End Get
        End Property
        ''' <summary>
        ''' GetNestedName yields just the name for the root Fields instance and a dotted path such
        ''' as Parent.PractitionerTypeID when the class is built with a property name.
        ''' </summary>
        Public ReadOnly Property PractitionerTypeID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PractitionerTypeID"))
            End Get
        End Property
        Public ReadOnly Property DBTableID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DBTableID"))
            End Get
        End Property
        Public ReadOnly Property DBFieldName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DBFieldName"))
            End Get
        End Property
        Public ReadOnly Property DBFriendlyFieldName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DBFriendlyFieldName"))
            End Get
        End Property
        Public ReadOnly Property DBFieldType() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DBFieldType"))
            End Get
        End Property
        Public ReadOnly Property UserDefinedFieldName() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("UserDefinedFieldName"))
            End Get
        End Property
        Public ReadOnly Property DBFieldInUse() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DBFieldInUse"))
            End Get
        End Property
    End Class

    Private fDBFieldMappingID As Integer
    ''' <summary>
    ''' Stored as a plain integer column; no association ties it to a practitioner type record, so
    ''' XPO enforces no link.
    ''' </summary>
    Private fPractitionerTypeID As Integer
    Private fDBTableID As Integer
    Private fDBFieldName As String
    Private fDBFriendlyFieldName As String
    Private fDBFieldType As Integer
    Private fUserDefinedFieldName As String
    Private fDBFieldInUse As Boolean

    ''' <summary>
    ''' Key(True) lets XPO assign the integer key when a new mapping is saved.
    ''' </summary>
    <Key(True)> _
    Public Property DBFieldMappingID() As Integer
        Get
            Return fDBFieldMappingID
        End Get
        Set(ByVal value As Integer)
            ' SetPropertyValue stores the value and raises XPO's change notification, so the edit
            ' is tracked and written on commit.
            SetPropertyValue("DBFieldMappingID", fDBFieldMappingID, value)
        End Set
    End Property

    Public Property PractitionerTypeID() As Integer
        Get
            Return fPractitionerTypeID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("PractitionerTypeID", fPractitionerTypeID, value)
        End Set
    End Property

    Public Property DBTableID() As Integer
        Get
            Return fDBTableID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DBTableID", fDBTableID, value)
        End Set
    End Property

    ''' <summary>
    ''' None of the string members carry a Size attribute, so XPO gives each its default string
    ''' column length.
    ''' </summary>
    Public Property DBFieldName() As String
        Get
            Return fDBFieldName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DBFieldName", fDBFieldName, value)
        End Set
    End Property

    Public Property DBFriendlyFieldName() As String
        Get
            Return fDBFriendlyFieldName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DBFriendlyFieldName", fDBFriendlyFieldName, value)
        End Set
    End Property

    ''' <summary>
    ''' Kept as an integer code; this class gives the codes no meaning of its own.
    ''' </summary>
    Public Property DBFieldType() As Integer
        Get
            Return fDBFieldType
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DBFieldType", fDBFieldType, value)
        End Set
    End Property

    Public Property UserDefinedFieldName() As String
        Get
            Return fUserDefinedFieldName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("UserDefinedFieldName", fUserDefinedFieldName, value)
        End Set
    End Property

    ''' <summary>
    ''' Saved as-is; no member of this class reads the flag.
    ''' </summary>
    Public Property DBFieldInUse() As Boolean
        Get
            Return fDBFieldInUse
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("DBFieldInUse", fDBFieldInUse, value)
        End Set
    End Property


    ''' <summary>
    ''' XPO calls this both when loading and when creating records, so setup for new records belongs
    ''' in AfterConstruction.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
    End Sub

    Public Sub New()
        ' Binds the record to XPO's process-wide default session instead of one the caller passes.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:

    End Sub

    ''' <summary>
    ''' Adds nothing after the base setup, so a new mapping starts with zero IDs, Nothing strings
    ''' and False until set, apart from the key XPO assigns on save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

    End Sub

#Region "base"


    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Created on first access and then shared by every caller; as a root instance it yields bare
    ''' member names.
    ''' </summary>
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
