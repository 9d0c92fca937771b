Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Imports vellaLix
Public Class ArgusServicePractitioner
       Inherits MPBaseObject

       Public Sub New()
       End Sub
       Public Sub New(ByVal session As Session)
           MyBase.New(session)
       End Sub

       Private _argusServicePractitionerID As Integer
       <DevExpress.Xpo.Key(True)> _
       Public Property ArgusServicePractitionerID() As Integer
           Get
               Return _argusServicePractitionerID
           End Get
           Set(ByVal Value As Integer)
               SetPropertyValue("ArgusServicePractitionerID", _argusServicePractitionerID, Value)
           End Set
       End Property

       Private _argusServiceCategory As ArgusServiceCategory
       ''' <summary>
       ''' This reference pairs with ArgusServiceCategory.ArgusServicePractitioner through the
       ''' association name. Because that collection is aggregated, deleting the category deletes
       ''' this object too. With no Persistent attribute, the column takes the property name.
       ''' </summary>
       <DevExpress.Xpo.Association("ArgusServiceCategory-ArgusServicePractitioner")> _
       Public Property ArgusServiceCategory() As ArgusServiceCategory
           Get
               Return _argusServiceCategory
           End Get
           Set(ByVal value As ArgusServiceCategory)
               SetPropertyValue("ArgusServiceCategory", _argusServiceCategory, value)
           End Set
       End Property

   End Class
