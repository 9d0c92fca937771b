Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

''' <summary>
''' A category of snippets, with the colour it is shown in.
''' </summary>
Public Class SnippetCategory
    Inherits MPBaseObject

    Private fSnippetCategoryGUID As Guid
    Private fSnippetCategoryDescription As String
    Private fSnippetCategoryColour As Integer

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The key is supplied by the code rather than the database, from AfterConstruction on a new
    ''' object.
    ''' </summary>
    <Key(False)>
    Public Property SnippetCategoryGUID() As Guid
        Get
            Return fSnippetCategoryGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("SnippetCategoryGUID", fSnippetCategoryGUID, value)
        End Set
    End Property

    <Size(100)>
    Public Property SnippetCategoryDescription() As String
        Get
            Return fSnippetCategoryDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SnippetCategoryDescription", fSnippetCategoryDescription, value)
        End Set
    End Property

    Public Property SnippetCategoryColour() As Integer
        Get
            Return fSnippetCategoryColour
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("SnippetCategoryColour", fSnippetCategoryColour, value)
        End Set
    End Property

    ''' <summary>
    ''' Gives the Snippets objects whose reference in the association "Snippets-SnippetCategory"
    ''' points at this category; Snippets must declare that association under the same name.
    ''' </summary>
    <Association("Snippets-SnippetCategory")>
    Public ReadOnly Property Snippets() As XPCollection(Of Snippets)
        Get
            Return GetCollection(Of Snippets)("Snippets")
        End Get
    End Property

    ''' <summary>
    ''' Called only for objects created in code, so a category loaded from the database keeps its
    ''' stored key.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fSnippetCategoryGUID = Guid.NewGuid()
    End Sub

    ''' <summary>
    ''' Created on first read and then shared by every caller; for example,
    ''' SnippetCategory.Fields.SnippetCategoryColour = 5 builds a criteria operator from the
    ''' property operand and the value through CriteriaOperator's overloaded '='.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_fields, Nothing) Then
                _fields = New FieldsClass()
            End If
            Return _fields
        End Get
    End Property
    Private Shared _fields As FieldsClass

    ''' <summary>
    ''' Shadows hides MPBaseObject.FieldsClass, so SnippetCategory.Fields returns this class, which
    ''' adds this class's operands to the ones it inherits.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits MPBaseObject.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        ''' <summary>
        ''' Each getter returns a new OperandProperty for the name GetNestedName gives, ready to be
        ''' combined with CriteriaOperator's comparison and And/Or operators.
        ''' </summary>
        Public ReadOnly Property SnippetCategoryGUID() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SnippetCategoryGUID"))
            End Get
        End Property

        Public ReadOnly Property SnippetCategoryDescription() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SnippetCategoryDescription"))
            End Get
        End Property

        Public ReadOnly Property SnippetCategoryColour() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SnippetCategoryColour"))
            End Get
        End Property
    End Class

End Class
