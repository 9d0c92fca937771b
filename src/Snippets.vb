Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Snippets
    Inherits MPBaseObject


    Private fSnippetGUID As Guid
    ''' <summary>
    ''' Key(True) asks XPO to generate the Guid key, so callers need not assign SnippetGUID before
    ''' saving.
    ''' </summary>
    <Key(True)> _
    Public Property SnippetGUID As Guid
        Get
            Return fSnippetGUID
        End Get
        Set(value As Guid)
            SetPropertyValue("SnippetGUID", fSnippetGUID, value)
        End Set
    End Property

    Private fSnippetDescription As String
    Public Property SnippetDescription As String
        Get
            Return fSnippetDescription
        End Get
        Set(value As String)
            SetPropertyValue("SnippetDescription", fSnippetDescription, value)
        End Set
    End Property

    Private fSnippetText As String

    ''' <summary>
    ''' SizeAttribute.Unlimited maps to an unbounded text column. SnippetDescription above has no
    ''' Size, so it gets XPO's default string length.
    ''' </summary>
    <Size(SizeAttribute.Unlimited)> _
    Public Property SnippetText As String
        Get
            Return fSnippetText
        End Get
        Set(value As String)
            SetPropertyValue("SnippetText", fSnippetText, value)
        End Set
    End Property

    Private fSnippetRichText As String

    <Size(SizeAttribute.Unlimited)> _
    Public Property SnippetRichText As String
        Get
            Return fSnippetRichText
        End Get
        Set(value As String)
            SetPropertyValue("SnippetRichText", fSnippetRichText, value)
        End Set
    End Property

    Private _snippetCategory As SnippetCategory
    ''' <summary>
    ''' NoForeignKey stops XPO from creating a database foreign-key constraint for this link, so the
    ''' stored category key is not enforced by the database.
    ''' </summary>
    <Association("Snippets-SnippetCategory"), NoForeignKey> _
    Public Property SnippetCategory As SnippetCategory
        Get
            Return _snippetCategory
        End Get
        Set(value As SnippetCategory)
            SetPropertyValue(Of SnippetCategory)("SnippetCategory", _snippetCategory, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' Binds objects created this way to Session.DefaultSession rather than to a session passed in
    ''' by the caller.
    ''' </summary>
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub

    Private Shadows Shared _Fields As FieldsClass

    ''' <summary>
    ''' Shadows the base class's shared Fields and creates one FieldsClass on first access, reusing
    ''' it afterwards.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If

            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Const SnippetGUIDFieldName As String = "SnippetGUID"
        Public Const SnippetDescriptionFieldName As String = "SnippetDescription"
        Public Const SnippetTextFieldName As String = "SnippetText"

        Public Sub New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property SnippetGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SnippetGUIDFieldName))
            End Get
        End Property

        Public ReadOnly Property SnippetDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SnippetDescriptionFieldName))
            End Get
        End Property

        Public ReadOnly Property SnippetText() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(SnippetTextFieldName))
            End Get
        End Property

        Public ReadOnly Property SnippetCategory() As SnippetCategory.FieldsClass
            Get
                ' Passes the literal "SnippetCategory" as the nested prefix, so operands from the
                ' category's FieldsClass get paths that start with SnippetCategory.
                Return New SnippetCategory.FieldsClass(GetNestedName("SnippetCategory"))
            End Get
        End Property

    End Class


End Class
