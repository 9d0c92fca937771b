Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

<PersistentAttribute("ClientSegments")> _
Public Class ClientSegment
    Inherits MPBaseObject
    Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ClientSegmentGUID = Guid.NewGuid()
    End Sub

    Private _segment As Segment
    <PersistentAttribute("SegmentGUID"),Association("Client-Segments")> _
    Public Property Segment() As Segment
        Get
            Return _segment
        End Get
        Set(value As Segment)
            SetPropertyValue("Segment", _segment, value)
        End Set
    End Property
    
    Private _client As Client
    <PersistentAttribute("ClientGUID"),Association("Segment-Clients")> _
    Public Property Client() As Client
        Get
            Return _client
        End Get
        Set(value As Client)
            SetPropertyValue("Client", _client, value)
        End Set
    End Property
    
    <Key()> _
    Public Property ClientSegmentGUID() As Guid
    Get
        Return _clientSegmentGUID
    End Get
    Set(value As Guid)
        SetPropertyValue("ClientSegmentGUID",_clientSegmentGUID, value)
    End Set
    End Property
    Private _clientSegmentGUID As Guid
         
    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields,Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property
    
    Public Class FieldsClass
        Inherits MPBaseObject.FieldsClass
    
        Public Sub New()
        End Sub
        
        Public Sub New(propertyName As String)
            MyBase.New(propertyName)
        End Sub
        
        Public ReadOnly Property IsSelected As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("IsSelected"))
            End Get
        End Property
        
        Public ReadOnly Property Remarks As OperandProperty
            Get
                Return New OperandProperty(GetNestedName(RemarksFieldName))
            End Get
        End Property
        
        Public Const RemarksFieldName As String = "Remarks"
        
        Public ReadOnly Property ClientSegmentGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientSegmentGUID"))
            End Get
        End Property
        
        Public ReadOnly Property Client() As Client.FieldsClass
            Get
                Return New Client.FieldsClass(GetNestedName("Client"))
            End Get
        End Property
        
        Public ReadOnly Property Segment() As MPBaseObject.FieldsClass
            Get
                Return New MPBaseObject.FieldsClass(GetNestedName("Segment"))
            End Get
        End Property
        
    End Class
    
    Private Shared _Fields As FieldsClass
    
    <NonPersistent()> _
    Public Property IsSelected As Boolean
    
    <NonPersistent()> _
    Public Property Remarks As String
    
End Class
