Option Explicit On
Option Strict On

Imports MPLicense
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Templates
  Inherits MPBaseObject

  Public Sub New(ByVal session As Session)
    MyBase.new(session)
  End Sub

  Public Sub New()
    ' Templates created without a session go to Session.DefaultSession, so committing a caller's
    ' own unit of work will not save them.
    MyBase.new(DevExpress.Xpo.Session.DefaultSession)
  End Sub

  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
  End Sub

  ''' <summary>
  ''' XPO assigns the key when the object is first saved, so its value is not meaningful before
  ''' that.
  ''' </summary>
  <Key(AutoGen:=True)> _
  Public Property TemplateID As Integer
    Get
      Return fTemplateID
    End Get
    Set(value As Integer)
      SetPropertyValue(Of Integer)("TemplateID", fTemplateID, value)
    End Set
  End Property
  Private fTemplateID As Integer

  ''' <summary>
  ''' With no Size attribute, this column takes XPO's default string length.
  ''' </summary>
  Public Property TemplateName As String
    Get
      Return fTemplateName
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("TemplateName", fTemplateName, value)
    End Set
  End Property
  Private fTemplateName As String

  <Size(200)> _
  Public Property MessageSubjectLine As String
    Get
      Return fMessageSubjectLine
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("MessageSubjectLine", fMessageSubjectLine, value)
    End Set
  End Property
  Private fMessageSubjectLine As String

  ''' <summary>
  ''' Indexed adds a database index on this column, which supports lookups of templates by contact
  ''' type.
  ''' </summary>
  <Indexed()> _
  Public Property ContactTypeID As Integer
    Get
      Return fContactTypeID
    End Get
    Set(value As Integer)
      SetPropertyValue(Of Integer)("ContactTypeID", fContactTypeID, value)
    End Set
  End Property
  Private fContactTypeID As Integer

  ''' <summary>
  ''' Size(-1) maps the text to an unlimited-length column, so long template bodies are not cut
  ''' short.
  ''' </summary>
  <Size(-1)> _
  Public Property TemplateText As String
    Get
      Return fTemplateText
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("TemplateText", fTemplateText, value)
    End Set
  End Property
  Private fTemplateText As String

  Public Property DefaultTemplate As Boolean
    Get
      Return fDefaultTemplate
    End Get
    Set(value As Boolean)
      SetPropertyValue(Of Boolean)("DefaultTemplate", fDefaultTemplate, value)
    End Set
  End Property
  Private fDefaultTemplate As Boolean

  ''' <summary>
  ''' NonPersistent keeps this value out of the database, so it starts as Nothing on every loaded
  ''' template. SetPropertyValue still raises change notification for bound controls.
  ''' </summary>
  <NonPersistent()> _
  Public Property CharacterCount As String
    Get
      Return _characterCount
    End Get
    Set(value As String)
      SetPropertyValue("CharacterCount", _characterCount, value)
    End Set
  End Property
  Private _characterCount As String

#Region " Fields Class "

  ''' <summary>
  ''' Created on the first read and reused afterward.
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
  ''' Inherits MPBaseObject.FieldsClass, so any operands the base class defines are available
  ''' alongside these.
  ''' </summary>
  Public Class FieldsClass
    Inherits MPBaseObject.FieldsClass

    Public Sub New()
    End Sub

    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub

    Public Const TemplateIDFieldName As String = "TemplateID"
    Public ReadOnly Property TemplateID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TemplateIDFieldName))
      End Get
    End Property

    Public Const TemplateNameFieldName As String = "TemplateName"
    Public ReadOnly Property TemplateName() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TemplateNameFieldName))
      End Get
    End Property

    Public Const MessageSubjectLineFieldName As String = "MessageSubjectLine"
    Public ReadOnly Property MessageSubjectLine() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(MessageSubjectLineFieldName))
      End Get
    End Property

    Public Const ContactTypeIDFieldName As String = "ContactTypeID"
    Public ReadOnly Property ContactTypeID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(ContactTypeIDFieldName))
      End Get
    End Property

    Public Const TemplateTextFieldName As String = "TemplateText"
    Public ReadOnly Property TemplateText() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TemplateTextFieldName))
      End Get
    End Property

    Public Const DefaultTemplateFieldName As String = "DefaultTemplate"
    Public ReadOnly Property DefaultTemplate() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(DefaultTemplateFieldName))
      End Get
    End Property

    Public Const CharacterCountFieldName As String = "CharacterCount"
    Public ReadOnly Property CharacterCount() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(CharacterCountFieldName))
      End Get
    End Property

  End Class

#End Region

End Class
