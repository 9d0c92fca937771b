' Persists one service category and sits in the middle of the endpoint, category, practitioner
' chain. Its ArgusEndpoint reference is the many side of the endpoint's aggregated collection. Its
' own ArgusServicePractitioner collection is aggregated as well, so deleting a category removes
' its practitioners. The nested FieldsClass exposes operands for the key, the endpoint reference
' and the category text.
Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Imports vellaLix
Public Class ArgusServiceCategory
       Inherits MPBaseObject

       Public Sub New()
       End Sub
       Public Sub New(ByVal session As Session)
           MyBase.New(session)
       End Sub

       Dim _argusServiceID As Integer
       <DevExpress.Xpo.Key(True)> _
       Public Property ArgusServiceID() As Integer
           Get
               Return _argusServiceID
           End Get
           Set(ByVal Value As Integer)
               SetPropertyValue("ArgusServiceID", _argusServiceID, Value)
           End Set
       End Property

       Dim _argusEndpoint As ArgusEndpoint
       ''' <summary>
       ''' Persistent("ArgusEndpointID") stores this reference in a column named ArgusEndpointID,
       ''' which holds the endpoint's key. The shared association name lets XPO keep the endpoint's
       ''' ArgusServiceCategory collection in step with this reference.
       ''' </summary>
       <DevExpress.Xpo.Association("ArgusEndpoint-ArgusServiceCategory"), DevExpress.Xpo.Persistent("ArgusEndpointID")> _
       Public Property ArgusEndpoint() As ArgusEndpoint
           Get
               Return _argusEndpoint
           End Get
           Set(ByVal value As ArgusEndpoint)
               SetPropertyValue("ArgusEndpoint", _argusEndpoint, value)
           End Set
       End Property

       Private _serviceCategory As String
       <Size(200)>
       Public Property ServiceCategory() As String
           Get
               Return _serviceCategory
           End Get
           Set(ByVal Value As String)
               SetPropertyValue("ServiceCategory", _serviceCategory, Value)
           End Set
       End Property

       ''' <summary>
       ''' The association name must match ArgusServicePractitioner.ArgusServiceCategory, and the
       ''' argument to GetCollection must equal this property's name.
       ''' </summary>
       <DevExpress.Xpo.Association("ArgusServiceCategory-ArgusServicePractitioner", GetType(ArgusServicePractitioner)), Aggregated(), DevExpress.Xpo.Delayed()> _
       Public ReadOnly Property ArgusServicePractitioner() As XPCollection(Of ArgusServicePractitioner)
           Get
               Return GetCollection(Of ArgusServicePractitioner)("ArgusServicePractitioner")
           End Get
       End Property

   ''' <summary>
   ''' The instance is created on first use and shared by all callers. It is built with no property
   ''' name, so its operands use bare property names.
   ''' </summary>
   Public Shared Shadows ReadOnly Property Fields As FieldsClass
Get
    If _Fields Is Nothing Then
	_Fields = New FieldsClass
    End If
    Return _Fields
End Get
   End Property
   Private Shared _Fields As FieldsClass

#Region "FieldsClass"
   Public Shadows Class FieldsClass
Inherits MPBaseObject.FieldsClass
Public Const ServiceCategoryFieldName As String = "ServiceCategory"

Public Sub New()
End Sub
Public Sub New(ByVal propertyName As String)
    MyBase.New(propertyName)
End Sub

Public ReadOnly Property ArgusServiceID As OperandProperty
    Get
	Return New OperandProperty(GetNestedName("ArgusServiceID"))
    End Get
End Property
''' <summary>
''' This operand resolves to the ArgusEndpoint reference property, not to a property named
''' ArgusEndpointID; the database column behind it is ArgusEndpointID.
''' </summary>
Public ReadOnly Property ArgusEndpointID As OperandProperty
    Get
	Return New OperandProperty(GetNestedName("ArgusEndpoint"))
    End Get
End Property
Public ReadOnly Property ServiceCategory As OperandProperty
    Get
	Return New OperandProperty(GetNestedName(ServiceCategoryFieldName))
    End Get
End Property
   End Class
#End Region
   
   End Class
