Option Explicit On
Option Strict On

Imports System
Imports MPLicense
Imports DevExpress.Xpo

''' <summary>
''' A named custom list. SystemList marks lists flagged as system lists.
''' </summary>
Public Class CustomList
  Inherits MPBaseObject

  ''' <summary>
  ''' Key(True) makes XPO generate the Guid. AfterConstruction does not set it, unlike Medications.
  ''' </summary>
  <Key(True), Persistent("CustomListGUID")> _
  Private _customListGUID As System.Guid
  Public ReadOnly Property CustomListGUID() As System.Guid
    Get
      Return _customListGUID
    End Get
  End Property

  ''' <summary>
  ''' Descriptions are limited to 255 characters.
  ''' </summary>
  <Size(255)> _
  Public Property CustomListDescription As String
    Get
      Return _customListDescription
    End Get
    Set(value As String)
      SetPropertyValue(Of String)("CustomListDescription", _customListDescription, value)
    End Set
  End Property
  Private _customListDescription As String

  Public Property SystemList As Boolean
    Get
      Return _systemList
    End Get
    Set(value As Boolean)
      SetPropertyValue(Of Boolean)("SystemList", _systemList, value)
    End Set
  End Property
  ''' <summary>
  ''' New lists start with SystemList set to False.
  ''' </summary>
  Private _systemList As Boolean = False

#Region " Constructors "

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

#End Region

End Class
