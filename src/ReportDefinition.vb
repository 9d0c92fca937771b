Imports System
Imports DevExpress.Xpo

''' <summary>
''' A saved report: name, description and query text.
''' </summary>
Public Class ReportDefinition
  Inherits MPBaseObject

  Public Sub New()
    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here or place it only when handling the Session.ObjectLoading event.
    MyBase.New()
  End Sub

  Public Sub New(ByVal session As Session)
    ' This constructor is used when an object is loaded from a persistent storage. 
    ' Do not place any code here or place it only when handling the Session.ObjectLoading event.
    MyBase.New(session)
  End Sub

  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
  End Sub

  ''' <summary>
  ''' XPO generates this Guid key. The ID alias exposes it to criteria.
  ''' </summary>
  <Persistent(), Key(AutoGen:=True)> _
   Private ReportGUID As System.Guid
  <PersistentAlias("ReportGUID")> _
   Public ReadOnly Property ID() As System.Guid
    Get
      Return ReportGUID
    End Get
  End Property

  ''' <summary>
  ''' These properties have no access modifier, so they default to Public. There is no Size
  ''' attribute, so the default string column size applies.
  ''' </summary>
  Property ReportName As String
    Get
      Return _reportName
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("ReportName", _reportName, value)
    End Set
  End Property
  Private _reportName As String

  Property ReportDescription As String
    Get
      Return _reportDescription
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("ReportDescription", _reportDescription, value)
    End Set
  End Property
  Private _reportDescription As String

  ''' <summary>
  ''' The query is kept as plain text. Nothing in this class parses or checks it.
  ''' </summary>
  Property ReportQueryString As String
    Get
      Return _reportQueryString
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("ReportQueryString", _reportQueryString, value)
    End Set
  End Property
  Private _reportQueryString As String

End Class
