' Persists a supplement description keyed by a GUID created for each new object, and owns the
' ClientSupplements rows that reference it. FieldsClass and the lazily created shared Fields
' instance provide typed property names and criteria operands. They give nested paths when a
' prefix is supplied.
Option Explicit On
Option Strict On

Imports System
Imports MPLicense
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class Supplements
  Inherits MPBaseObject

  ''' <summary>
  ''' Key() does not auto-generate, so the GUID comes only from AfterConstruction; it is stored in
  ''' the SupplementGUID column.
  ''' </summary>
  <Key(), Persistent("SupplementGUID")> _
  Private fSupplementGUID As System.Guid
  ''' <summary>
  ''' Lets criteria use SupplementGUID while the value lives in the private field.
  ''' </summary>
  <PersistentAlias("fSupplementGUID")> _
  Public ReadOnly Property SupplementGUID() As System.Guid
    Get
      Return fSupplementGUID
    End Get
  End Property
  <Persistent("SupplementDescription"), Size(100)> _
  Public Property SupplementDescription As String
    Get
      Return fSupplementDescription
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("SupplementDescription", fSupplementDescription, value)
    End Set
  End Property
  Private fSupplementDescription As String
  ''' <summary>
  ''' Aggregated means deleting a supplement also deletes its ClientSupplements. Delayed defers
  ''' loading them until this property is read.
  ''' </summary>
  <Association("Supplements-ClientSupplements", GetType(ClientSupplements)), Aggregated(), Delayed()> _
   Public ReadOnly Property ClientSupplements() As XPCollection(Of ClientSupplements)
    Get
      Return GetCollection(Of ClientSupplements)("ClientSupplements")
    End Get
  End Property

#Region " Constructors "

  Private Sub New()
    MyBase.new()
  End Sub

  Public Sub New(ByVal session As Session)
    MyBase.new(session)
  End Sub

  ''' <summary>
  ''' Runs only for new objects, so a loaded supplement keeps its stored GUID instead of receiving a
  ''' fresh one.
  ''' </summary>
  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
    fSupplementGUID = System.Guid.NewGuid()
  End Sub

#End Region

#Region " Fields Class "

  ''' <summary>
  ''' Created on first access and then reused by all later callers.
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

  Public Class FieldsClass
    Inherits DevExpress.Xpo.PersistentBase.FieldsClass

    Public Const fSupplementGUIDFieldName As String = "fSupplementGUID"
    Public Const SupplementGUIDFieldName As String = "SupplementGUID"
    Public Const SupplementDescriptionFieldName As String = "SupplementDescription"
    Public Const ClientSupplementsFieldName As String = "ClientSupplements"

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The property name passed here becomes the prefix GetNestedName adds, so a FieldsClass built
    ''' with "Supplements" returns "Supplements.SupplementDescription".
    ''' </summary>
    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub

    Public ReadOnly Property fSupplementGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(fSupplementGUIDFieldName))
      End Get
    End Property

    Public ReadOnly Property SupplementGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(SupplementGUIDFieldName))
      End Get
    End Property

    Public ReadOnly Property SupplementDescription() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(SupplementDescriptionFieldName))
      End Get
    End Property

    Public ReadOnly Property ClientSupplements() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(ClientSupplementsFieldName))
      End Get
    End Property

  End Class

#End Region

End Class
