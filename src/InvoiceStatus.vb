' Stores one invoice status as an XPO object on the MPBaseObject base. It holds an integer ID
' generated on save, the Status text, and the SystemValue and Enabled flags. Setters go through
' SetPropertyValue, so the session sees each change. The shared Fields property supplies
' OperandProperty members for criteria, on top of those inherited from MPBaseObject.FieldsClass.
Imports System
Imports DevExpress.Xpo

Public Class InvoiceStatus
	Inherits MPBaseObject

	Private _enabled As Boolean
	Private _systemValue As Boolean
	Private _status As String
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	''' <summary>
	''' This constructor and the classInfo constructor are protected, so code outside the class
	''' hierarchy creates statuses only through the Session constructor.
	''' </summary>
	Protected Sub New()
		MyBase.New()
	End Sub
       Protected Sub New(ByVal session As Session, ByVal classInfo As DevExpress.Xpo.Metadata.XPClassInfo)
           MyBase.New(session, classInfo)
       End Sub

       Private fId As Integer
       ''' <summary>
       ''' Key(True) lets XPO generate the ID when the row is first saved, so a new status reads 0
       ''' until then.
       ''' </summary>
       <Key(True)> _
       Public Property ID() As Integer
           Get
               Return fId
           End Get
           Set(ByVal value As Integer)
               SetPropertyValue(Of Integer)("ID", fId, value)
           End Set
       End Property
       ''' <summary>
       ''' Size(50) sets the column width, so status text longer than 50 characters does not fit.
       ''' </summary>
       <Size(50)>
       Public Property Status As String
           Get
               Return _status
           End Get
           Set(value As String)
               SetPropertyValue(Of String)("Status", _status, value)
           End Set
       End Property
       ''' <summary>
       ''' System value, cannot be modified
       ''' </summary>
       Public Property SystemValue As Boolean
           Get
               Return _systemValue
           End Get
           Set(value As Boolean)
               SetPropertyValue(Of Boolean)("SystemValue", _systemValue, value)
           End Set
       End Property
       Public Property Enabled As Boolean
           Get
               Return _enabled
           End Get
           Set(value As Boolean)
               SetPropertyValue(Of Boolean)("Enabled", _enabled, value)
           End Set
       End Property

       ''' <summary>
       ''' Built on first access and shared by every caller. It carries no prefix, so its operands
       ''' name the columns directly.
       ''' </summary>
       Public Shared ReadOnly Property Fields() As FieldsClass
           Get
               If _Fields Is Nothing Then
                   _Fields = New FieldsClass()
               End If
               Return _Fields
           End Get
       End Property
       Private Shared _Fields As FieldsClass
       ''' <summary>
       ''' Inheriting MPBaseObject.FieldsClass keeps the base class's operands available next to the
       ''' four declared here.
       ''' </summary>
       Public Class FieldsClass
           Inherits MPBaseObject.FieldsClass


           Public Sub New()
               MyBase.New()
           End Sub
           ''' <summary>
           ''' GetNestedName prefixes the given name, so an instance built with "InvoiceStatus"
           ''' turns Status into "InvoiceStatus.Status".
           ''' </summary>
           Public Sub New(ByVal propertyName As String)
               MyBase.New(propertyName)
           End Sub

           ''' <summary>
           ''' Each FieldName constant equals its property name and can be used wherever a plain
           ''' column name string is needed.
           ''' </summary>
           Public Const IDFieldName As String = "ID"
           Public ReadOnly Property ID() As DevExpress.Data.Filtering.OperandProperty
               Get
                   Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(IDFieldName))
               End Get
           End Property
           Public Const StatusFieldName As String = "Status"
           Public ReadOnly Property Status As DevExpress.Data.Filtering.OperandProperty
               Get
                   Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(StatusFieldName))
               End Get
           End Property
           Public Const SystemValueFieldName As String = "SystemValue"
           Public ReadOnly Property SystemValue As DevExpress.Data.Filtering.OperandProperty
               Get
                   Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(SystemValueFieldName))
               End Get
           End Property
           Public Const EnabledFieldName As String = "Enabled"
           Public ReadOnly Property Enabled As DevExpress.Data.Filtering.OperandProperty
               Get
                   Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName(EnabledFieldName))
               End Get
           End Property
       End Class


   End Class
