' Defines a persistent GST code: a short code, a description of up to 100 characters and a Guid
' key that XPO generates on save. Objects made with the parameterless constructor attach to the
' default session, others to the session passed in. The shared Fields object supplies criteria
' operands for the code and the key.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class GSTCode
    Inherits MPBaseObject
    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        ' Uses the shared default session, so callers that work with several sessions should use
        ' the other overload.
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub
    
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
    End Sub
    
    Private fGSTCode_ As String
    ''' <summary>
    ''' The trailing underscore keeps the property name distinct from the class name, while
    ''' Persistent stores the value in a column named GSTCode, limited to 50 characters.
    ''' </summary>
    <Size(50), PersistentAttribute("GSTCode")> _
    Public Property GSTCode_() As String
    Get
        Return fGSTCode_
    End Get
    Set(value As String)
        SetPropertyValue("GSTCode_",fGSTCode_, value)
    End Set
    End Property
    
    Private fGSTCodeGUID As Guid
    ''' <summary>
    ''' Key(True) makes XPO generate this Guid when the record is first saved.
    ''' </summary>
    <Key(True)> _
    Public Property GSTCodeGUID() As Guid
    Get
        Return fGSTCodeGUID
    End Get
    Set(value As Guid)
        SetPropertyValue("GSTCodeGUID",fGSTCodeGUID, value)
    End Set
    End Property
    
    Private _gSTCodeDescription As String
    <Size(100)> _
    Public Property GSTCodeDescription() As String
        Get
            Return _gSTCodeDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("GSTCodeDescription", _gSTCodeDescription, value)
        End Set
    End Property
    
    
    Public Shared ReadOnly Property Fields() As FieldsClass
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
        
        Public Sub New( propertyName As String)
            MyBase.New(propertyName)
        End Sub
        
        Public ReadOnly Property GSTCode_ As OperandProperty
            Get
                ' Refers to the property name GSTCode_, not the column name, because criteria are
                ' written against class members.
                Return New OperandProperty(GetNestedName("GSTCode_"))
            End Get
        End Property
        Public ReadOnly Property GSTCodeGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GSTCodeGUID"))
            End Get
        End Property
    
    End Class
    
    Private Shared _Fields As FieldsClass
    
End Class
