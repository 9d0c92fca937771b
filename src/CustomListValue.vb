' Persists one recorded value for a custom field. Four Guid columns point at the field, the
' client, the consultation and the chosen item, and the remaining columns hold two booleans, a
' note and a date. The references are plain Guids, not XPO associations, so related values are
' found by filtering on these columns. The shared Fields object supplies the operands for such
' filters. Every setter routes through SetPropertyValue so XPO tracks changes, while the key is
' generated by XPO and can only be read.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports Microsoft.VisualBasic

Public Class CustomListValue
    Inherits MPBaseObject

    ''' <summary>
    ''' Key(True) lets XPO generate this Guid, and Persistent names its column, so the read-only
    ''' property below never needs a setter.
    ''' </summary>
    <Key(True), Persistent("CustomListValueGUID")>
    Private _customListValueGUID As Guid

    Private _customListFieldGUID As Guid
    Private _clientGUID As Guid
    Private _consultationGUID As Guid
    ''' <summary>
    ''' Unlike the three references above, this column carries no Indexed attribute, so this class
    ''' gives queries by item alone no dedicated index.
    ''' </summary>
    Private _customListItemGUID As Guid
    Private _valueCheckbox1 As Boolean
    Private _valueCheckbox2 As Boolean
    Private _valueNotes As String
    ''' <summary>
    ''' Date is a value type, so a date that was never set reads back as Date.MinValue rather than
    ''' as a null.
    ''' </summary>
    Private _valueDate As Date

    Public ReadOnly Property CustomListValueGUID As Guid
        Get
            Return _customListValueGUID
        End Get
    End Property

    ''' <summary>
    ''' The index is non-unique because one field has many recorded values across clients and
    ''' consultations.
    ''' </summary>
    <Indexed(Unique:=False)>
    Public Property CustomListFieldGUID As Guid
        Get
            Return _customListFieldGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("CustomListFieldGUID", _customListFieldGUID, value)
        End Set
    End Property

    <Indexed(Unique:=False)>
    Public Property ClientGUID As Guid
        Get
            Return _clientGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("ClientGUID", _clientGUID, value)
        End Set
    End Property

    <Indexed(Unique:=False)>
    Public Property ConsultationGUID As Guid
        Get
            Return _consultationGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("ConsultationGUID", _consultationGUID, value)
        End Set
    End Property

    Public Property CustomListItemGUID As Guid
        Get
            Return _customListItemGUID
        End Get
        Set(value As Guid)
            SetPropertyValue(Of Guid)("CustomListItemGUID", _customListItemGUID, value)
        End Set
    End Property

    Public Property ValueCheckbox1 As Boolean
        Get
            Return _valueCheckbox1
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ValueCheckbox1", _valueCheckbox1, value)
        End Set
    End Property

    Public Property ValueCheckbox2 As Boolean
        Get
            Return _valueCheckbox2
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ValueCheckbox2", _valueCheckbox2, value)
        End Set
    End Property

    ''' <summary>
    ''' The notes column is sized at 1000 characters.
    ''' </summary>
    <Size(1000)>
    Public Property ValueNotes As String
        Get
            Return _valueNotes
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ValueNotes", _valueNotes, value)
        End Set
    End Property

    Public Property ValueDate As Date
        Get
            Return _valueDate
        End Get
        Set(value As Date)
            ' The type argument is inferred from _valueDate, so this setter behaves like the
            ' explicitly typed setters above.
            SetPropertyValue("ValueDate", _valueDate, value)
        End Set
    End Property

#Region "Field Class"
    Public Sub New()
    End Sub
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' This adds nothing to the base initialization, and the key is left to XPO's generation rather
    ''' than assigned here.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' The Fields object is built once on first access and then shared. Each of its properties
    ''' returns a new OperandProperty, so a filter such as Fields.ClientGUID = c And
    ''' Fields.ConsultationGUID = k selects the values recorded for one client in one consultation.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
        End Sub
        ''' <summary>
        ''' GetNestedName puts the prefix passed here in front of each name, so a FieldsClass built
        ''' with "Value" yields paths such as Value.ValueNotes, which reach these columns through a
        ''' reference.
        ''' </summary>
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub
        Public ReadOnly Property CustomListFieldGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CustomListFieldGUID"))
            End Get
        End Property
        Public ReadOnly Property ClientGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientGUID"))
            End Get
        End Property
        Public ReadOnly Property ConsultationGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ConsultationGUID"))
            End Get
        End Property
        Public ReadOnly Property CustomListItemGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CustomListItemGUID"))
            End Get
        End Property
        Public ReadOnly Property ValueCheckbox1() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ValueCheckbox1"))
            End Get
        End Property
        Public ReadOnly Property ValueCheckbox2() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ValueCheckbox2"))
            End Get
        End Property
        Public ReadOnly Property ValueNotes() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ValueNotes"))
            End Get
        End Property
        Public ReadOnly Property ValueDate() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ValueDate"))
            End Get
        End Property
    End Class
#End Region

End Class
