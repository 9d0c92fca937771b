' Persists pairs of 50-character strings, TemplateVariable and DatabaseField, under an integer key
' that XPO generates on save. The parameterless constructor binds new objects to XPO's default
' session, while the other constructor takes an explicit session. FieldsClass supplies the
' matching property names and criteria operands.
Option Explicit On
Option Strict On

Imports MPLicense
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class TemplateVariables
  Inherits MPBaseObject

  Public Sub New(ByVal session As Session)
    MyBase.new(session)
  End Sub

  Public Sub New()
    ' Objects created this way belong to Session.DefaultSession, so they are saved and loaded
    ' through it rather than through any session the caller holds.
    MyBase.new(DevExpress.Xpo.Session.DefaultSession)
  End Sub

  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
  End Sub

  ''' <summary>
  ''' AutoGen leaves the key for XPO to assign when the object is first saved, so code should not
  ''' depend on its value before then.
  ''' </summary>
  <Key(AutoGen:=True)> _
  Public Property TemplateVariableID As Integer
    Get
      Return fTemplateVariableID
    End Get
    Set(value As Integer)
      SetPropertyValue(Of Integer)("TemplateVariableID", fTemplateVariableID, value)
    End Set
  End Property
  Private fTemplateVariableID As Integer

  <Size(50)> _
  Public Property TemplateVariable As String
    Get
      Return fTemplateVariable
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("TemplateVariable", fTemplateVariable, value)
    End Set
  End Property
  Private fTemplateVariable As String

  <Size(50)> _
  Public Property DatabaseField As String
    Get
      Return fDatabaseField
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("DatabaseField", fDatabaseField, value)
    End Set
  End Property
  Private fDatabaseField As String

#Region " Fields Class "

  ''' <summary>
  ''' Built on the first read and shared by all later reads.
  ''' </summary>
  Public Shared ReadOnly Property Fields() As FieldsClass
    Get
      If ReferenceEquals(_Fields, Nothing) Then
        _Fields = New FieldsClass()
      End If
      Return _Fields
    End Get
  End Property

  Private Shared _Fields As FieldsClass

  ''' <summary>
  ''' Each name constant sits next to the operand built from it, so renaming a property means
  ''' changing both together.
  ''' </summary>
  Public Class FieldsClass
    Inherits DevExpress.Xpo.PersistentBase.FieldsClass

    Public Sub New()
    End Sub

    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub

    Public Const TemplateVariableIDFieldName As String = "TemplateVariableID"
    Public ReadOnly Property TemplateVariableID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TemplateVariableIDFieldName))
      End Get
    End Property

    Public Const TemplateVariableFieldName As String = "TemplateVariable"
    Public ReadOnly Property TemplateVariable() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TemplateVariableFieldName))
      End Get
    End Property

    Public Const DatabaseFieldFieldName As String = "DatabaseField"
    Public ReadOnly Property DatabaseField() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(DatabaseFieldFieldName))
      End Get
    End Property

  End Class

#End Region

End Class
