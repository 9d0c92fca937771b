' Records a single expense: its date, category, total amount, description and GST details, under a
' Guid key that XPO generates on save. Despite its name, the category property holds a reference
' to a CategoryExpenses object rather than a raw Guid, so XPO stores that object's key as a
' foreign-key column. The shared Fields object builds OperandProperty values from literal names
' for filtering on most of these properties.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Expenses
    Inherits MPBaseObject
    Sub New(session As Session)
        MyBase.New(session)
    End Sub
    
    ''' <summary>
    ''' The empty body implicitly calls the base parameterless constructor, so no session is passed
    ''' in here.
    ''' </summary>
    Public Sub New()
        
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub

    ''' <summary>
    ''' Key(True) lets XPO fill in the Guid when a new expense is first saved, so AfterConstruction
    ''' leaves it alone.
    ''' </summary>
    <Key(True)> _
    Public Property ExpenseGUID() As Guid
        Get
            Return fExpenseGUID
        End Get
        Set(ByVal value As Guid)
           SetPropertyValue(Of Guid)("ExpenseGUID", fExpenseGUID, value)
        End Set
    End Property
    Private fExpenseGUID As Guid

    Public Property ExpenseDate() As Date
        Get
            Return _expenseDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ExpenseDate", _expenseDate, value)
        End Set
    End Property
    Private _expenseDate As Date

    ''' <summary>
    ''' Setting this to Nothing leaves the expense without a category; the stored column holds the
    ''' referenced category's key.
    ''' </summary>
    Public Property CategoryExpenseGUID() As CategoryExpenses
        Get
            Return fCategoryExpenseGUID
        End Get
        Set(value As CategoryExpenses)
           SetPropertyValue(Of CategoryExpenses)("CategoryExpenseGUID", fCategoryExpenseGUID, value)
        End Set
    End Property
    
    Private fCategoryExpenseGUID As CategoryExpenses

    Public Property TotalAmount() As Decimal
        Get
            Return fTotalAmount
        End Get
        Set(value As Decimal)
           SetPropertyValue(Of Decimal)("TotalAmount", fTotalAmount, value)
        End Set
    End Property

    Private fTotalAmount As Decimal
    
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    
    Private _description As String

    Private _isGSTIncluded As Boolean
    ''' <summary>
    ''' IsGSTIncluded and GSTAmount are stored independently; nothing in this class computes one
    ''' from the other or from TotalAmount.
    ''' </summary>
    Public Property IsGSTIncluded() As Boolean
        Get
            Return _isGSTIncluded
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsGSTIncluded", Me._isGSTIncluded, value)
        End Set
    End Property

    Private _gSTAmount As Decimal
    Public Property GSTAmount() As Decimal
        Get
            Return _gSTAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("GSTAmount", _gSTAmount, value)
        End Set
    End Property


    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields,Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    
    Public Class FieldsClass
        Inherits DevExpress.Xpo.PersistentBase.FieldsClass
    
        Public Sub New()
        End Sub
        
        Public Sub New(propertyName As String)
            MyBase.New(propertyName)
        End Sub
        
        Public ReadOnly Property ExpenseGUID As OperandProperty
            Get
                ' Names are passed as literals here, so renaming a property means changing the
                ' matching string by hand, or filters will refer to a member that no longer
                ' exists.
                Return New OperandProperty(GetNestedName("ExpenseGUID"))
            End Get
        End Property
        
         
        Public ReadOnly Property CategoryExpenseGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("CategoryExpenseGUID"))
            End Get
        End Property
        
         
        Public ReadOnly Property TotalAmount As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("TotalAmount"))
            End Get
        End Property
        
         
        Public ReadOnly Property Description As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Description"))
            End Get
        End Property
       
        Public ReadOnly Property IsGSTIncluded As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("IsGSTIncluded"))
            End Get
        End Property
       
    End Class
    
    Private Shared _Fields As FieldsClass
    
End Class
