' Persists a title string of up to 50 characters and a one-character gender code, keyed by a GUID
' assigned to each new object. FieldsClass and the shared, lazily created Fields instance provide
' property names and criteria operands. They include dotted paths when FieldsClass is built with a
' prefix.
Option Explicit On
Option Strict On

Imports System
Imports MPLicense
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Titles
  Inherits MPBaseObject

  ''' <summary>
  ''' Automatic generation is off, so the GUID is set only in AfterConstruction; it is stored in the
  ''' TitleGUID column.
  ''' </summary>
  <Key(), Persistent("TitleGUID")> _
  Private fTitleGUID As System.Guid
  ''' <summary>
  ''' Exposes the key as TitleGUID for criteria while storage stays on the private field.
  ''' </summary>
  <PersistentAlias("fTitleGUID")> _
  Public ReadOnly Property TitleGUID() As System.Guid
    Get
      Return fTitleGUID
    End Get
  End Property
  <Size(50)> _
  Public Property Title As String
    Get
      Return fTitle
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("Title", fTitle, value)
    End Set
  End Property
  Private fTitle As String
  ''' <summary>
  ''' Size(1) limits the stored value to a single character.
  ''' </summary>
  <Size(1)> _
  Public Property TitleGender As String
    Get
      Return _titleGender
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("TitleGender", _titleGender, value)
    End Set
  End Property
  Private _titleGender As String

#Region " Constructors "

  Private Sub New()
    MyBase.new()
  End Sub

  Public Sub New(ByVal session As Session)
    MyBase.new(session)
  End Sub

  ''' <summary>
  ''' XPO runs this only for new objects, so loaded titles keep their stored GUID.
  ''' </summary>
  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
    fTitleGUID = System.Guid.NewGuid()
  End Sub

#End Region

  Public Shared ReadOnly Property Fields() As FieldsClass
    Get
      If ReferenceEquals(_Fields, Nothing) Then
        _Fields = New FieldsClass()
      End If
      Return _Fields
    End Get
  End Property

  Private Shared _Fields As FieldsClass

  Public Class FieldsClass
    Inherits DevExpress.Xpo.PersistentBase.FieldsClass

    Public Const fTitleGUIDFieldName As String = "fTitleGUID"
    Public Const TitleGUIDFieldName As String = "TitleGUID"
    Public Const TitleFieldName As String = "Title"
    Public Const TitleGenderFieldName As String = "TitleGender"

    Public Sub New()
    End Sub

    ''' <summary>
    ''' GetNestedName puts the prefix given here before each name, so a FieldsClass built with
    ''' "Titles" returns "Titles.Title" for the Title operand.
    ''' </summary>
    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub

    Public ReadOnly Property fTitleGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(fTitleGUIDFieldName))
      End Get
    End Property

    Public ReadOnly Property TitleGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TitleGUIDFieldName))
      End Get
    End Property

    Public ReadOnly Property Title() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TitleFieldName))
      End Get
    End Property

    Public ReadOnly Property TitleGender() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(TitleGenderFieldName))
      End Get
    End Property

  End Class

End Class
