Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Imports vellaLix
Public Class ArgusServiceAddress
       Inherits MPBaseObject

       Private _argusServiceAddressID As Integer

       Public Sub New()
       End Sub
       Public Sub New(ByVal session As Session)
           MyBase.New(session)
       End Sub

       ''' <summary>
       ''' Key(True) lets the key be generated when the object is saved.
       ''' </summary>
       <DevExpress.Xpo.Key(True)> _
       Public Property ArgusServiceAddressID() As Integer
           Get
               Return _argusServiceAddressID
           End Get
           Set(ByVal Value As Integer)
               SetPropertyValue("ArgusServiceAddressID", _argusServiceAddressID, Value)
           End Set
       End Property

   End Class
