' Defines a persistent expense category with a Guid key, a category name of up to 50 characters
' and a flag marking capital spending. New objects get their key in AfterConstruction, and each
' setter goes through SetPropertyValue so the session sees the change. The shared Fields object
' and its constants supply criteria operands and field names for queries over categories.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class CategoryExpenses
    Inherits MPBaseObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' With this constructor private, code outside the class must pass a session to create a
    ''' category.
    ''' </summary>
    Private Sub New()
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' XPO runs AfterConstruction only for objects created in code, not for ones loaded from
        ' the database, so a stored key is never overwritten here; assigning it at this point
        ' makes the key known before the first save.
        _categoryExpenseGUID = Guid.NewGuid()
    End Sub

    <Key(True)> _
    Public Property CategoryExpenseGUID() As Guid
        Get
            Return _categoryExpenseGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("CategoryExpenseGUID", _categoryExpenseGUID, value)
        End Set
    End Property
    Private _categoryExpenseGUID As Guid

    <Size(50)> _
    Public Property CategoryExpense() As String
        Get
            Return fCategoryExpense
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CategoryExpense", fCategoryExpense, value)
        End Set
    End Property
    Private fCategoryExpense As String

    Private _isCapital As Boolean
    Public Property IsCapital() As Boolean
        Get
            Return _isCapital
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsCapital", Me._isCapital, value)
        End Set
    End Property

    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            ' Created on first access and then shared by every caller.
            If ReferenceEquals(_Fields,Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
    
        Public Sub New()
        End Sub
        
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property CategoryExpenseGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CategoryExpenseGUIDFieldName))
            End Get
        End Property

        Public Const CategoryExpenseGUIDFieldName As String = "CategoryExpenseGUID"

        Public ReadOnly Property CategoryExpense As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(CategoryExpenseFieldName))
            End Get
        End Property

        Public Const CategoryExpenseFieldName As String = "CategoryExpense"

        Public ReadOnly Property IsCapital As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(IsCapitalFieldName))
            End Get
        End Property

        Public Const IsCapitalFieldName As String = "IsCapital"
        
    End Class
    
    Private Shared _Fields As FieldsClass
    
End Class
