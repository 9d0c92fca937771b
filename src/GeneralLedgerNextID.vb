' Keeps one counter row for each pair of transaction type and location, and GLNextID holds the
' next number to hand out for that pair. XPO generates the GUID key. The two integer columns share
' a composite index, so a lookup by type and location can use it instead of scanning the table.
' The nested FieldsClass gives typed criteria operands for building queries on these columns.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' The single string names one composite index over both columns, in that order. XPO does not make
''' it unique, so nothing at this level stops two rows from holding the same pair.
''' </summary>
<Indices("GLNextIDTransactionTypeID;GLNextIDLocationID")>
Public Class GeneralLedgerNextID : Inherits MPBaseObject
  Public Sub New(ByVal session As Session)
    MyBase.New(session)
  End Sub
  ''' <summary>
  ''' Binds to the shared default session, so an object made this way is saved through whatever that
  ''' session is connected to, not through a session the caller picks.
  ''' </summary>
  Public Sub New()
    MyBase.New(Session.DefaultSession)
  End Sub
  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
  End Sub
  Private fPKGLNextID As Guid
  ''' <summary>
  ''' Key(True) lets XPO generate this GUID, which is why AfterConstruction assigns no key here.
  ''' </summary>
  <Key(True)>
  Public Property PKGLNextID() As Guid
    Get
      Return fPKGLNextID
    End Get
    Set(ByVal value As Guid)
      SetPropertyValue("PKGLNextID", fPKGLNextID, value)
    End Set
  End Property
  Private fGLNextIDTransactionTypeID As Integer
  Public Property GLNextIDTransactionTypeID() As Integer
    Get
      Return fGLNextIDTransactionTypeID
    End Get
    Set(ByVal value As Integer)
      SetPropertyValue("GLNextIDTransactionTypeID", fGLNextIDTransactionTypeID, value)
    End Set
  End Property
  Private fGLNextIDLocationID As Integer
  Public Property GLNextIDLocationID() As Integer
    Get
      Return fGLNextIDLocationID
    End Get
    Set(ByVal value As Integer)
      SetPropertyValue("GLNextIDLocationID", fGLNextIDLocationID, value)
    End Set
  End Property
  Private fGLNextID As Integer
  Public Property GLNextID() As Integer
    Get
      Return fGLNextID
    End Get
    Set(ByVal value As Integer)
      SetPropertyValue("GLNextID", fGLNextID, value)
    End Set
  End Property
  ''' <summary>
  ''' Built on first read and then reused by every later call. It is made without a property path,
  ''' so its operands name top-level properties such as GLNextID.
  ''' </summary>
  Public Shared ReadOnly Property Fields As FieldsClass
    Get
      If ReferenceEquals(_Fields, Nothing) Then
        _Fields = New FieldsClass()
      End If
      Return _Fields
    End Get
  End Property
  Shared _Fields As FieldsClass
  Public Class FieldsClass : Inherits MPBaseObject.FieldsClass
    Public Const PKGLNextIDFieldName As String = "PKGLNextID"
    Public Const GLNextIDTransactionTypeIDFieldName As String = "GLNextIDTransactionTypeID"
    Public Const GLNextIDLocationIDFieldName As String = "GLNextIDLocationID"
    Public Const GLNextIDFieldName As String = "GLNextID"
    Public Sub New()
      MyBase.New()
    End Sub
    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub
    Public ReadOnly Property PKGLNextID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(PKGLNextIDFieldName))
      End Get
    End Property
    Public ReadOnly Property GLNextIDTransactionTypeID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(GLNextIDTransactionTypeIDFieldName))
      End Get
    End Property
    Public ReadOnly Property GLNextIDLocationID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(GLNextIDLocationIDFieldName))
      End Get
    End Property
    Public ReadOnly Property GLNextID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(GLNextIDFieldName))
      End Get
    End Property
  End Class
End Class
