Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

<PersistentAttribute("Segments")> _
Public Class Segment
    Inherits MPBaseObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(DevExpress.Xpo.Session.DefaultSession)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        fSegmentGUID = Guid.NewGuid()
    End Sub

    <PersistentAlias("fSegmentGUID")> _
    Public ReadOnly Property SegmentGUID() As Guid
    Get
        Return fSegmentGUID
    End Get
    End Property
    
    <Size(255)> _
    Public Property SegmentName() As String
        Get
            Return _segmentName
        End Get
        Set(value As String)
            SetPropertyValue("SegmentName", _segmentName, value)
        End Set
    End Property
    Private _segmentName As String
    
    <Key()> _
    <PersistentAttribute("SegmentGUID")> _
    Private fSegmentGUID As Guid
    
    <Size(SizeAttribute.Unlimited)> _
    Public Property SegmentDescription() As String
        Get
            Return _segmentDescription
        End Get
        Set(value As String)
            SetPropertyValue("SegmentDescription", _segmentDescription, value)
        End Set
    End Property
    Private _segmentDescription As String
    
    <Association("Client-Segments")> _
    Public ReadOnly Property Clients() As XPCollection(Of ClientSegment)
        Get
            Return GetCollection(Of ClientSegment)("Clients")
        End Get
    End Property
    
End Class
